Imports System.Data.OleDb

''' <summary>
''' One maintenance item tracked for an aircraft: an AD, service info, component, inspection or
''' publication. The class also holds the loaders that build lists of these items from the
''' Components table, and the due-date arithmetic the reports use.
''' </summary>
Public Class ACComponent
    ''' <summary>
    ''' Jet 4.0 provider prefix. A file path must be appended after "Data Source=" before a
    ''' connection can open.
    ''' </summary>
    Private Const K_CONN_BASE_STR As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    ''' <summary>
    ''' Shared: every instance sees the sort direction of the last report load, and the next load
    ''' overwrites it.
    ''' </summary>
    Public Shared m_nSortOrder As Integer
    ''' <summary>
    ''' The descending value of m_nSortOrder (K_SORT_ORDER_DESCENDING of Defs), which the comparers
    ''' test.
    ''' </summary>
    Public Enum eSortOrder
        eDesc = K_SORT_ORDER_DESCENDING
    End Enum
    ''' <summary>
    ''' Window used by SetDueStatus: an item within this many days of its limit is pending.
    ''' </summary>
    Private Const K_ALERT_DAYS As Integer = 7
    ''' <summary>
    ''' TrackBy codes name the usage counter that measures an item's life. They are stored in
    ''' Components.TrackBy.
    ''' </summary>
    Public Const K_HOURS As Integer = 0
    ''' <summary>
    ''' Cycles items on tabs 2 to 10 get that engine's, propeller's or APU's own cycle total and
    ''' average from GetTotalTime and GetAverageTime. LoadComponents is different: it always divides
    ''' AirframeCycles by AirframeAvgCycles, whatever tab the item is on. Its DaysRemaining for an
    ''' engine cycles item therefore reflects airframe use, not engine use.
    ''' </summary>
    Public Const K_CYCLES As Integer = 1
    ''' <summary>
    ''' Only the airframe has RIN figures. For a RIN item on tabs 2 to 10, GetTotalTime returns 0
    ''' and GetAverageTime returns its fallback of 1, and SetTotalAndAvgTimes leaves the caller's
    ''' values as they were. The day counts for such items therefore come from the stored
    ''' InstalledAtHours, LifeOfPart and dates alone.
    ''' </summary>
    Public Const K_RIN As Integer = 2
    ''' <summary>
    ''' Date-tracked items take their limit from stored text, not from a counter. In the IsItemDue
    ''' helpers that text is DueDate for components and ProjectedDate for every other type. No usage
    ''' total is read for them, so LoadComponents passes zeros to SetDaysRemaining and stores -1,
    ''' and the helpers leave UnitsRemaining at 0.
    ''' </summary>
    Public Const K_DATE As Integer = 3
    ''' <summary>
    ''' Only IsAirframeItemDue and the tab-1 branches of the lookup functions handle landings. The
    ''' engine, propeller and APU helpers have no landings case, so IsItemDue never reports a
    ''' landings item on tabs 2 to 10 as due, however far past its limit it is.
    ''' </summary>
    Public Const K_LANDINGS As Integer = 4
    ''' <summary>
    ''' The TrackBy codes under the names CompareTracking ranks them by: hours, cycles and date
    ''' tracking by their own names; RIN and landings, the counters only the airframe carries, as
    ''' AC_OTHER and ENGINE_FIXED.
    ''' </summary>
    Public Enum eTracking
        eTrackBy_COMP_HOURS = K_HOURS
        eTrackBy_COMP_CYCLES = K_CYCLES
        eTrackBy_AC_OTHER = K_RIN
        eTrackBy_COMP_FIXED = K_DATE
        eTrackBy_ENGINE_FIXED = K_LANDINGS
    End Enum

    ''' <summary>
    ''' DueStatus codes. IsItemDue sets only K_STATUS_DUE or K_STATUS_NULL.
    ''' </summary>
    Public Const K_STATUS_NULL As Integer = 0
    ''' <summary>
    ''' Pending is decided only against K_ALERT_DAYS, a fixed seven days. The forecast window that
    ''' callers pass to IsItemDue has no effect on it, and a 30-day report can still show an item as
    ''' pending or not purely by that seven-day rule.
    ''' </summary>
    Public Const K_STATUS_PENDING As Integer = 1
    Public Const K_STATUS_DUE As Integer = 2
    Public Const K_STATUS_ONCONDITION As Integer = 3

    ''' <summary>
    ''' ItemType codes, stored in Components.ItemType. Several queries below write the literal 2 for
    ''' K_TYPE_COMPONENT, so those queries must change with this value.
    ''' </summary>
    Public Const K_TYPE_AD As Integer = 0
    Public Const K_TYPE_SERVICE_INFO As Integer = 1
    Public Const K_TYPE_COMPONENT As Integer = 2
    Public Const K_TYPE_INSPECTION As Integer = 3
    Public Const K_TYPE_PUBLICATION As Integer = 4

    ''' <summary>
    ''' Sentinel for a remaining count that was never computed. The due helpers start from it and
    ''' skip it in their due test.
    ''' </summary>
    Public Const K_DEFAULT_REMAINING As Integer = -777

    ''' <summary>
    ''' Compared as exact text, not as a parsed date.
    ''' </summary>
    Public Const K_ON_CONDITION_DATE As String = "01/01/2038"
    ''' <summary>
    ''' The helpers compare against this text before any CType to Date, because converting these
    ''' words to a Date would throw InvalidCastException. IsItemDue writes this same text into
    ''' ProjectedDate for on-condition items, so a later check of the same object can read it back
    ''' in place of a date.
    ''' </summary>
    Public Const K_ON_CONDITION_STR As String = "On Condition"
    ''' <summary>
    ''' nTabNumber value that selects every tab. Some loaders test for the literal -1 instead.
    ''' </summary>
    Public Const K_ALL_COMPONENTS As Integer = -1

    ''' <summary>
    ''' Current totals and daily averages for each assembly. Only the airframe carries RIN and
    ''' landings figures. SetTotalAndAvgTimes reads this structure.
    ''' </summary>
    Public Structure _ItemTimes
        ''' <summary>
        ''' The fields come in pairs: an average per day and a running total. SetTotalAndAvgTimes
        ''' hands back the total first and the average second, and SetDueStatus divides by the
        ''' average. If one pair is filled the wrong way round, dividend and divisor swap: 400 hours
        ''' at 4 per day would be read as 4 hours at 400 per day.
        ''' </summary>
        Dim dAFAvgHours, dAFTotalHours As Double
        Dim dAFAvgCycles, dAFTotalCycles As Double
        Dim dAFAvgRIN, dAFTotalRIN As Double
        Dim dAFAvgLandings, dAFTotalLandings As Double

        ''' <summary>
        ''' Engines 1 to 4 are read for tabs 2 to 5. They carry only hours and cycles, so a RIN or
        ''' landings item on an engine tab gets no figures from this structure. SetDueStatus then
        ''' works with a total of 0 and an average it raises to 1.
        ''' </summary>
        Dim dEng1AvgHours, dEng1TotalHours As Double
        Dim dEng1AvgCycles, dEng1TotalCycles As Double

        Dim dEng2AvgHours, dEng2TotalHours As Double
        Dim dEng2AvgCycles, dEng2TotalCycles As Double

        Dim dEng3AvgHours, dEng3TotalHours As Double
        Dim dEng3AvgCycles, dEng3TotalCycles As Double

        Dim dEng4AvgHours, dEng4TotalHours As Double
        Dim dEng4AvgCycles, dEng4TotalCycles As Double

        ''' <summary>
        ''' Propellers 1 to 4 are read for tabs 6 to 9, and like the engines they have only hours
        ''' and cycles figures.
        ''' </summary>
        Dim dProp1AvgHours, dProp1TotalHours As Double
        Dim dProp1AvgCycles, dProp1TotalCycles As Double

        Dim dProp2AvgHours, dProp2TotalHours As Double
        Dim dProp2AvgCycles, dProp2TotalCycles As Double

        Dim dProp3AvgHours, dProp3TotalHours As Double
        Dim dProp3AvgCycles, dProp3TotalCycles As Double

        Dim dProp4AvgHours, dProp4TotalHours As Double
        Dim dProp4AvgCycles, dProp4TotalCycles As Double

        ''' <summary>
        ''' The APU slot is read for tab 10, the last tab that SetTotalAndAvgTimes maps. Tabs below
        ''' 1 or above 10 get nothing from this structure, and the caller's values pass through
        ''' unchanged.
        ''' </summary>
        Dim dAPUAvgHours, dAPUTotalHours As Double
        Dim dAPUAvgCycles, dAPUTotalCycles As Double

    End Structure

    ''' <summary>
    ''' Per-instance copy of the last query text. Each loader overwrites it.
    ''' </summary>
    Private m_sSQLCmd As String = ""

    ''' <summary>
    ''' Key from Components.ID. FindComponent builds its query from the ID it is given, not from
    ''' this field. It then overwrites this field from the row, using -1 when the column is null.
    ''' </summary>
    Private m_nComponentID As Integer
    Private m_nAircraftID As Integer
    Private m_nTabNumber As Integer
    ''' <summary>
    ''' Position of the item within its tab. LoadComponents and LoadAllComponentsForAC order their
    ''' queries by this column, and the report loaders do so when given the line-number sort code.
    ''' FindComponent never reads the column, so the object passed to it keeps its earlier
    ''' ItemIndex.
    ''' </summary>
    Private m_nItemIndex As Integer
    ''' <summary>
    ''' Holds one of the K_TYPE codes. Besides the TOPAtInstall reset in the loaders, it decides how
    ''' the IsItemDue helpers measure usage so far. Components use AccumUsage; every other type uses
    ''' the current total minus InstalledAtHours.
    ''' </summary>
    Private m_nItemType As Integer
    Private m_sDesc As String
    Private m_sAssyPartNum As String
    Private m_sSerialNum As String
    Private m_sATA As String
    Private m_sLocation As String
    Private m_nTrackBy As Integer
    ''' <summary>
    ''' Usage a component has built up, kept as text. The IsItemDue helpers convert it with
    ''' NullSafeDouble and subtract it from LifeOfPart only when ItemType is K_TYPE_COMPONENT. For
    ''' other item types they work out usage from the aircraft totals instead.
    ''' </summary>
    Private m_sAccumUsage As String
    Private m_sSinceNewHours As String
    Private m_sSinceOHHours As String
    ''' <summary>
    ''' Counter reading when the item was installed, stored as text. It is read as hours, cycles,
    ''' RIN or landings according to TrackBy, for example against AirframeCycles when TrackBy is
    ''' K_CYCLES. The detail and flight-status loaders add LifeOfPart to it for NextDue, and the due
    ''' helpers subtract it from the current total for non-component items.
    ''' </summary>
    Private m_sInstalledAtHours As String
    Private m_sTOPAtInstall As String
    ''' <summary>
    ''' Permitted usage in TrackBy's units, as text. A blank or zero value counts as 0 everywhere.
    ''' The detail loaders then show NextDue 0. The due helpers see no units left, so with any usage
    ''' of zero or more the day count is 0 and the item is reported due in every forecast window of
    ''' 0 days or more.
    ''' </summary>
    Private m_sLifeOfPart As String
    ''' <summary>
    ''' Display text for the reports. The flight-status, detail and components-only loaders fill it.
    ''' The due arithmetic never reads it back, so it can disagree with what DaysRemaining implies
    ''' for the same item.
    ''' </summary>
    Private m_sNextDue As String
    Private m_sDueDate As String
    Private m_bCompliedViaReplacement As Boolean
    Private m_bCompliedViaOH As Boolean
    ''' <summary>
    ''' Install date as text. Every loader copies it, but no code in this class compares it;
    ''' date-tracked limits come from DueDate and ProjectedDate instead.
    ''' </summary>
    Private m_sDateInstalled As String
    Private m_sProjectedDate As String
    Private m_sTaskNotes As String
    Private m_sNotes As String

    ''' <summary>
    ''' Every report loader removes shelved rows in SQL, and LoadComponents does too when
    ''' bHideShelvedItems is True. LoadComponents and LoadAllComponentsForAC can also keep only
    ''' shelved rows in memory through bShelvedItemsOnly.
    ''' </summary>
    Private m_bIsShelved As Boolean
    ''' <summary>
    ''' LoadAllComponentsForAC and the report loaders exclude assembly rows in SQL, while
    ''' LoadComponents loads them and drops them in memory. FindComponent does not read the column,
    ''' so this flag keeps whatever the object held before.
    ''' </summary>
    Private m_bIsAssemblyItem As Boolean
    ''' <summary>
    ''' LoadComponentsForFlightStatusReport filters on this in SQL. LoadComponentsForReport,
    ''' LoadComponentsForDetailReport, LoadONLYComponentsForReport and LoadComponentsForDueReport
    ''' filter on it in memory, and only when their bFlightStatusItemsOnly argument is True.
    ''' </summary>
    Private m_bIsFlightStatusItem As Boolean
    ''' <summary>
    ''' When True, several things follow. Every IsItemDue helper overwrites ProjectedDate with
    ''' K_ON_CONDITION_STR, both due-report loaders leave the item out, the status loader zeroes its
    ''' counts, and the detail and components-only loaders replace NextDue with "0".
    ''' </summary>
    Private m_bIsOnConditionItem As Boolean

    Private m_bHighLightItem As Boolean

    Private m_sEnteredBy As String
    Private m_dtEnteredOn As Date

    Private m_sIRN As String

    Private m_sAssemblySerialNum As String
    Private m_dAssemblyHours, m_dAssemblyCycles As Double
    Private m_sAssemblyMfg As String
    Private m_sAssemblyModel As String

    ''' <summary>
    ''' Both fields are set by SetDaysRemaining and then overwritten by IsItemDue.
    ''' </summary>
    Private m_dUnitsRemaining As Double
    Private m_dDaysRemaining As Double

    Private m_bItemComplete As Boolean
    Private m_nDueStatus As Integer

    ''' <summary>
    ''' Both start unlocked, as False and an empty string. An item built by any loader other than
    ''' LoadAllComponentsForAC therefore reads as unlocked, whatever the table holds for that row.
    ''' </summary>
    Private m_bRecLocked As Boolean = False
    Private m_sLockedBy As String = ""

    Private m_sNewItemOrderList As String

    Public Property RecLocked() As Boolean
        Get
            Return m_bRecLocked
        End Get
        Set(ByVal value As Boolean)
            m_bRecLocked = value
        End Set
    End Property

    Public Property LockedBy() As String
        Get
            Return m_sLockedBy
        End Get
        Set(ByVal value As String)
            m_sLockedBy = value
        End Set
    End Property

    Property SeqNum As Integer

    Private m_sDocDesc1 As String
    Private m_sDocDesc2 As String
    Private m_sDocDesc3 As String
    Private m_sDocDesc4 As String
    Private m_sDocDesc5 As String
    Private m_sDocName1 As String
    Private m_sDocName2 As String
    Private m_sDocName3 As String
    Private m_sDocName4 As String
    Private m_sDocName5 As String

    Private m_sSignOffBy As String
    Private m_sSignOffCertNum As String
    Private m_sSignOffDate As String

    ''' <summary>
    ''' Declares the ANSI WNetGetConnectionA from mpr.dll, which maps a local device name to its
    ''' network path.
    ''' </summary>
    Public Declare Ansi Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByRef lpszLocalName As String, ByRef lpszRemoteName As String, ByRef cbRemoteName As Long) As Long

    ''' <summary>
    ''' FindComponent and every list loader copy the five DocDesc and DocName pairs unchanged from
    ''' columns of the same names. Unlike Description, they are not passed through Decrypt.
    ''' </summary>
    Public Property DocDesc1() As String
        Get
            Return m_sDocDesc1
        End Get
        Set(ByVal value As String)
            m_sDocDesc1 = value
        End Set
    End Property
    Public Property DocDesc2() As String
        Get
            Return m_sDocDesc2
        End Get
        Set(ByVal value As String)
            m_sDocDesc2 = value
        End Set
    End Property
    Public Property DocDesc3() As String
        Get
            Return m_sDocDesc3
        End Get
        Set(ByVal value As String)
            m_sDocDesc3 = value
        End Set
    End Property
    Public Property DocDesc4() As String
        Get
            Return m_sDocDesc4
        End Get
        Set(ByVal value As String)
            m_sDocDesc4 = value
        End Set
    End Property
    Public Property DocDesc5() As String
        Get
            Return m_sDocDesc5
        End Get
        Set(ByVal value As String)
            m_sDocDesc5 = value
        End Set
    End Property
    Public Property DocName1() As String
        Get
            Return m_sDocName1
        End Get
        Set(ByVal value As String)
            m_sDocName1 = value
        End Set
    End Property
    Public Property DocName2() As String
        Get
            Return m_sDocName2
        End Get
        Set(ByVal value As String)
            m_sDocName2 = value
        End Set
    End Property
    Public Property DocName3() As String
        Get
            Return m_sDocName3
        End Get
        Set(ByVal value As String)
            m_sDocName3 = value
        End Set
    End Property
    Public Property DocName4() As String
        Get
            Return m_sDocName4
        End Get
        Set(ByVal value As String)
            m_sDocName4 = value
        End Set
    End Property
    Public Property DocName5() As String
        Get
            Return m_sDocName5
        End Get
        Set(ByVal value As String)
            m_sDocName5 = value
        End Set
    End Property
    ''' <summary>
    ''' No loader in this class reads a column for the three sign-off properties. An item built by
    ''' any loader here holds Nothing in them until a caller assigns values.
    ''' </summary>
    Public Property SignOffBy() As String
        Get
            Return m_sSignOffBy
        End Get
        Set(ByVal value As String)
            m_sSignOffBy = value
        End Set
    End Property
    Public Property SignOffCertNum() As String
        Get
            Return m_sSignOffCertNum
        End Get
        Set(ByVal value As String)
            m_sSignOffCertNum = value
        End Set
    End Property
    Public Property SignOffDate() As String
        Get
            Return m_sSignOffDate
        End Get
        Set(ByVal value As String)
            m_sSignOffDate = value
        End Set
    End Property

    ''' <summary>
    ''' The Assembly properties are also never filled from the Components table in this class. A
    ''' loaded item holds Nothing for the text values and 0 for hours and cycles until other code
    ''' sets them.
    ''' </summary>
    Public Property AssemblySerialNum() As String
        Get
            Return m_sAssemblySerialNum
        End Get

        Set(ByVal value As String)
            m_sAssemblySerialNum = value
        End Set
    End Property

    Public Property AssemblyHours() As Double
        Get
            Return m_dAssemblyHours
        End Get

        Set(ByVal value As Double)
            m_dAssemblyHours = value
        End Set
    End Property

    Public Property AssemblyCycles() As Double
        Get
            Return m_dAssemblyCycles
        End Get

        Set(ByVal value As Double)
            m_dAssemblyCycles = value
        End Set
    End Property


    Public Property AssemblyMfg() As String
        Get
            Return m_sAssemblyMfg
        End Get

        Set(ByVal value As String)
            m_sAssemblyMfg = value
        End Set
    End Property

    Public Property AssemblyModel() As String
        Get
            Return m_sAssemblyModel
        End Get

        Set(ByVal value As String)
            m_sAssemblyModel = value
        End Set
    End Property


    ''' <summary>
    ''' Whole units left, rounded, as set by IsItemDue. Date tracking leaves it at 0.
    ''' </summary>
    Public Property UnitsRemaining() As Double
        Get
            Return m_dUnitsRemaining
        End Get
        Set(ByVal value As Double)
            m_dUnitsRemaining = value
        End Set
    End Property
    ''' <summary>
    ''' Days until due. SetDaysRemaining sets -1 when unknown, and IsItemDue sets -777 when it does
    ''' not handle the TrackBy.
    ''' </summary>
    Public Property DaysRemaining() As Double
        Get
            Return m_dDaysRemaining
        End Get
        Set(ByVal value As Double)
            m_dDaysRemaining = value
        End Set
    End Property
    ''' <summary>
    ''' Only FindComponent copies AircraftID from the row. The list loaders filter their queries by
    ''' aircraft but leave this property at 0 on every item they build. Code that needs the aircraft
    ''' of a listed item has to take it from the arguments of the call that built the list.
    ''' </summary>
    Public Property AircraftID() As Integer
        Get
            Return m_nAircraftID
        End Get

        Set(ByVal Value As Integer)
            m_nAircraftID = Value
        End Set
    End Property
    ''' <summary>
    ''' No loader or due check in this class writes this flag, so it reads False on every loaded
    ''' item unless a caller sets it.
    ''' </summary>
    Public Property ItemComplete() As Boolean
        Get
            Return m_bItemComplete
        End Get

        Set(ByVal Value As Boolean)
            m_bItemComplete = Value
        End Set
    End Property

    Public Property ItemType() As Integer
        Get
            Return m_nItemType
        End Get

        Set(ByVal Value As Integer)
            m_nItemType = Value
        End Set
    End Property

    ''' <summary>
    ''' The list loaders read ItemIndex with -1 as the null fallback. FindComponent does not touch
    ''' it, so after FindComponent the value is whatever the object held before the call.
    ''' </summary>
    Public Property ItemIndex() As Integer
        Get
            Return m_nItemIndex
        End Get

        Set(ByVal Value As Integer)
            m_nItemIndex = Value
        End Set
    End Property
    Public Property IsOnConditionItem() As Boolean
        Get
            Return m_bIsOnConditionItem
        End Get

        Set(ByVal Value As Boolean)
            m_bIsOnConditionItem = Value
        End Set
    End Property

    Public Property HighLightItem() As Boolean
        Get
            Return m_bHighLightItem
        End Get

        Set(ByVal Value As Boolean)
            m_bHighLightItem = Value
        End Set
    End Property

    Public Property NextDue() As String
        Get
            Return m_sNextDue
        End Get

        Set(ByVal Value As String)
            m_sNextDue = Value
        End Set
    End Property

    Public Property EnteredBy() As String
        Get
            Return m_sEnteredBy
        End Get

        Set(ByVal Value As String)
            m_sEnteredBy = Value
        End Set
    End Property

    Public Property EnteredOn() As Date
        Get
            Return m_dtEnteredOn
        End Get

        Set(ByVal Value As Date)
            m_dtEnteredOn = Value
        End Set
    End Property

    ''' <summary>
    ''' 1 to 10, mapped as in SetTotalAndAvgTimes. The due helpers do nothing for other values.
    ''' </summary>
    Public Property TabNumber() As Integer
        Get
            Return m_nTabNumber
        End Get

        Set(ByVal Value As Integer)
            m_nTabNumber = Value
        End Set
    End Property

    Public Property AssyPartNum() As String
        Get
            Return m_sAssyPartNum
        End Get

        Set(ByVal Value As String)
            m_sAssyPartNum = Value
        End Set
    End Property

    Public Property SerialNum() As String
        Get
            Return m_sSerialNum
        End Get

        Set(ByVal Value As String)
            m_sSerialNum = Value
        End Set
    End Property

    ''' <summary>
    ''' One of the K_HOURS to K_LANDINGS codes. A null column loads as -1, which no case handles.
    ''' </summary>
    Public Property TrackBy() As Integer
        Get
            Return m_nTrackBy
        End Get

        Set(ByVal Value As Integer)
            m_nTrackBy = Value
        End Set
    End Property

    ''' <summary>
    ''' May hold the text "On Condition" instead of a date once IsItemDue has run.
    ''' </summary>
    Public Property ProjectedDate() As String
        Get
            Return m_sProjectedDate
        End Get

        Set(ByVal Value As String)
            m_sProjectedDate = Value
        End Set
    End Property
    Public Property IRN() As String
        Get
            Return m_sIRN
        End Get

        Set(ByVal Value As String)
            m_sIRN = Value
        End Set
    End Property

    Public Property ATA() As String
        Get
            Return m_sATA
        End Get

        Set(ByVal Value As String)
            m_sATA = Value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return m_sLocation
        End Get

        Set(ByVal Value As String)
            m_sLocation = Value
        End Set
    End Property

    Public Property AccumUsage() As String
        Get
            Return m_sAccumUsage
        End Get

        Set(ByVal Value As String)
            m_sAccumUsage = Value
        End Set
    End Property

    Public Property SinceNewHours() As String
        Get
            Return m_sSinceNewHours
        End Get

        Set(ByVal Value As String)
            m_sSinceNewHours = Value
        End Set
    End Property

    Public Property SinceOHHours() As String
        Get
            Return m_sSinceOHHours
        End Get

        Set(ByVal Value As String)
            m_sSinceOHHours = Value
        End Set
    End Property

    Public Property InstalledAtHours() As String
        Get
            Return m_sInstalledAtHours
        End Get

        Set(ByVal Value As String)
            m_sInstalledAtHours = Value
        End Set
    End Property

    ''' <summary>
    ''' Non-component items always load as "0".
    ''' </summary>
    Public Property TOPAtInstall() As String
        Get
            Return m_sTOPAtInstall
        End Get

        Set(ByVal Value As String)
            m_sTOPAtInstall = Value
        End Set
    End Property

    Public Property LifeOfPart() As String
        Get
            Return m_sLifeOfPart
        End Get

        Set(ByVal Value As String)
            m_sLifeOfPart = Value
        End Set
    End Property

    ''' <summary>
    ''' The due checks read this for components and ProjectedDate for every other item type.
    ''' </summary>
    Public Property DueDate() As String
        Get
            Return m_sDueDate
        End Get

        Set(ByVal Value As String)
            m_sDueDate = Value
        End Set
    End Property

    Public Property CompliedViaReplacement() As Boolean
        Get
            Return m_bCompliedViaReplacement
        End Get

        Set(ByVal Value As Boolean)
            m_bCompliedViaReplacement = Value
        End Set
    End Property

    Public Property CompliedViaOH() As Boolean
        Get
            Return m_bCompliedViaOH
        End Get

        Set(ByVal Value As Boolean)
            m_bCompliedViaOH = Value
        End Set
    End Property

    Public Property DateInstalled() As String
        Get
            Return m_sDateInstalled
        End Get

        Set(ByVal Value As String)
            m_sDateInstalled = Value
        End Set
    End Property

    Public Property TaskNotes() As String
        Get
            Return m_sTaskNotes
        End Get

        Set(ByVal Value As String)
            m_sTaskNotes = Value
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return m_sNotes
        End Get

        Set(ByVal Value As String)
            m_sNotes = Value
        End Set
    End Property

    ''' <summary>
    ''' Written only by IsItemDue. SetDueStatus returns its result without storing it.
    ''' </summary>
    Public Property DueStatus() As Integer
        Get
            Return m_nDueStatus
        End Get

        Set(ByVal Value As Integer)
            m_nDueStatus = Value
        End Set
    End Property

    Public Property IsShelved() As Boolean
        Get
            Return m_bIsShelved
        End Get

        Set(ByVal Value As Boolean)
            m_bIsShelved = Value
        End Set

    End Property

    Public Property IsAssemblyItem() As Boolean
        Get
            Return m_bIsAssemblyItem
        End Get

        Set(ByVal Value As Boolean)
            m_bIsAssemblyItem = Value
        End Set
    End Property

    Public Property IsFlightStatusItem() As Boolean
        Get
            Return m_bIsFlightStatusItem
        End Get

        Set(ByVal Value As Boolean)
            m_bIsFlightStatusItem = Value
        End Set
    End Property

    Public Property ComponentID() As Integer
        Get
            Return m_nComponentID
        End Get

        Set(ByVal Value As Integer)
            m_nComponentID = Value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Return m_sDesc
        End Get

        Set(ByVal Value As String)
            m_sDesc = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns "?" for unknown codes. For the five known types it is the inverse of ItemTypeIntVal.
    ''' </summary>
    Public Function ItemTypeStrVal(ByVal nItemType As Integer) As String
        Dim sItemValue As String

        Select Case nItemType
            Case K_TYPE_AD
                sItemValue = "AD"
            Case K_TYPE_SERVICE_INFO
                sItemValue = "Service Info"
            Case K_TYPE_COMPONENT
                sItemValue = "Component"
            Case K_TYPE_INSPECTION
                sItemValue = "Inspection"
            Case K_TYPE_PUBLICATION
                sItemValue = "Publication"
            Case Else
                sItemValue = "?"
        End Select

        Return sItemValue
    End Function

    ''' <summary>
    ''' Trims the text and ignores case; unknown text gives -1. Nothing throws
    ''' NullReferenceException at ToLower.
    ''' </summary>
    Public Function ItemTypeIntVal(ByVal sItemType As String) As Integer

        Dim nItemTypeVal As Integer

        ' Both steps are needed for the match. " Service Info " and "SERVICE INFO" both become
        ' "service info" and map to K_TYPE_SERVICE_INFO. The Select Case below compares whole
        ' strings, so "service  info" with two inner spaces still gives -1.
        sItemType = sItemType.ToLower
        sItemType = sItemType.Trim

        Select Case sItemType
            Case "ad"
                nItemTypeVal = K_TYPE_AD
            Case "service info"
                nItemTypeVal = K_TYPE_SERVICE_INFO
            Case "component"
                nItemTypeVal = K_TYPE_COMPONENT
            Case "inspection"
                nItemTypeVal = K_TYPE_INSPECTION
            Case "publication"
                nItemTypeVal = K_TYPE_PUBLICATION
            Case Else
                nItemTypeVal = -1
        End Select

        Return nItemTypeVal
    End Function
    Public Shared m_PrimaryConnStr As String = ""
    Public Shared m_PrimaryDBPath As String = ""

    ''' <summary>
    ''' Starts as the bare provider prefix with no path, so a path must be appended before it can
    ''' open.
    ''' </summary>
    Public Shared m_SettingsConnString As String = K_CONN_BASE_STR
    ''' <summary>
    ''' The work database sits under the all-users application data folder. m_WorkConnStr below is
    ''' built from this path once, when the type is first used. Shared initializers run top to
    ''' bottom, so this line must stay above it. Assigning a new m_WorkDBPath later does not change
    ''' m_WorkConnStr.
    ''' </summary>
    Public Shared m_WorkDBPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZalvoNia\_ZalvoNiaTMP.bin"
    ''' <summary>
    ''' Every loader in this class opens this connection string. To point the reports at another
    ''' file, reassign this value, not only m_WorkDBPath.
    ''' </summary>
    Public Shared m_WorkConnStr As String = K_CONN_BASE_STR & m_WorkDBPath
    Public Shared m_SettingsDBPath As String = ""

    ''' <summary>
    ''' Fills the componentItem passed in, which must not be Nothing; the object itself is not
    ''' replaced. When the ID is missing or deleted, it shows a message box and returns False.
    ''' ItemIndex, IsAssemblyItem, RecLocked and LockedBy are not read here and keep whatever
    ''' componentItem already held.
    ''' </summary>
    Public Function FindComponent(ByVal nComponentID As Integer, ByRef componentItem As ACComponent) As Boolean

        Dim bFound As Boolean = False


        ' nComponentID is an Integer, so the command text always ends in a plain number.
        ' Deleted=False is part of the filter, so an ID that exists only as a deleted row gets the
        ' same not-found message as an ID that does not exist.
        m_sSQLCmd = "select * from Components where Deleted=False and ID = " & nComponentID.ToString

        ' A new connection is opened for each call from the Shared m_WorkConnStr. It is closed
        ' right after Fill and before any row is read, because the DataSet keeps its own copy of
        ' the rows.
        Dim dbConnection As New OleDbConnection(m_WorkConnStr)
        dbConnection.Open()
        Dim dbComponents As New OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        Dim regReg As Registration
        Dim recComponent As DataRow
        Dim nComponentsFound As Integer

        ' The table name passed to Fill must match the name used in the Rows lookups below. If
        ' they differ, Tables returns Nothing and the Rows access throws NullReferenceException.
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        ' Only the first row is used. ID is expected to match at most one row.
        If nComponentsFound = 0 Then

            MessageBox.Show("No records found during search!")
            Return False
        End If


        ' Created only for the Decrypt call at the end; none of the field copies depend on it.
        regReg = New Registration
        recComponent = recComponentSet.Tables("Components").Rows(0)

        ' Integer columns go through NullSafeInteger with -1 as the fallback, and text columns
        ' through NullSafeString with "". The DataRow indexer throws ArgumentException for a
        ' column name the table lacks, so Components must contain every column read here, the ten
        ' Doc columns included.
        componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
        componentItem.AircraftID = NullSafeInteger(recComponent("AircraftID"), -1)
        componentItem.Desc = NullSafeString(recComponent("Description"), "")
        componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
        componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
        componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
        componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
        componentItem.ATA = NullSafeString(recComponent("ATA"), "")
        componentItem.IRN = NullSafeString(recComponent("IRN"), "")
        componentItem.Location = NullSafeString(recComponent("Location"), "")
        ' A null TrackBy arrives as -1. IsItemDue on such an item still picks a helper by tab, but
        ' no TrackBy case runs. DueStatus keeps its earlier value and DaysRemaining becomes -777.
        componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
        componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
        componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
        componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
        componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
        ' The lookup here spells the column TOPATInstall. DataRow lookup by name falls back to a
        ' case-insensitive match, so it finds a column spelled TOPAtInstall as long as no two
        ' columns differ only by case.
        componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
        componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
        ' ProjectedDate and DueDate stay as text, and nothing is parsed during loading. A badly
        ' formatted value only shows its effect later, when a due check does not accept it as a
        ' date.
        componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
        componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
        ' Here and in every loader, NullSafeBoolean is called without a fallback argument, unlike
        ' the integer and text helpers.
        componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
        componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
        componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
        componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
        componentItem.Notes = NullSafeString(recComponent("Notes"), "")

        componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
        componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
        componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
        componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
        componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
        componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
        componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
        componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
        componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
        componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

        componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
        componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
        componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
        componentItem.HighLightItem = NullSafeBoolean(recComponent("HighlightItem"))
        componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
        ' EnteredOn has no null default. CDate of a DBNull column throws InvalidCastException, so
        ' every row needs EnteredOn. The same applies in every loader below.
        componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

        ' Only components keep a time-on-part at install. Other types get "0", so their NextDue
        ' reduces to InstalledAtHours + LifeOfPart.
        If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
            componentItem.TOPAtInstall = "0"
        End If

        ' From here on, Desc holds the result of Registration.Decrypt, not the stored Description.
        ' SQL ordering by Description uses the stored text.
        componentItem.Desc = regReg.Decrypt(componentItem.Desc)

        ' bFound is set only after every field has been copied and the description decrypted. If
        ' an exception happens on the way, the function ends without a result and the object
        ' passed in may be left partly filled.
        bFound = True

        Return bFound
    End Function

    ''' <summary>
    ''' Appends to componentsArray and never clears it. nTabNumber -1 loads every tab.
    ''' bHideShelvedItems filters in SQL and bShelvedItemsOnly filters in memory, so the default
    ''' True together with bShelvedItemsOnly True adds nothing. Assembly items are skipped in
    ''' memory. Returns True whenever the query found rows, even if none were added.
    ''' </summary>
    Public Function LoadComponents(ByVal aircraftRec As Aircraft, _
                                    ByRef componentsArray As ArrayList, _
                                    ByVal nTabNumber As Integer, _
                                    ByVal bShelvedItemsOnly As Boolean, _
                                    Optional ByVal bHideShelvedItems As Boolean = True) As Boolean

        Dim bComponentsLoaded As Boolean = False
        ' aircraftRec must not be Nothing. Its AircraftID selects the rows, and its airframe
        ' totals and averages feed SetDaysRemaining for every item below.
        Dim nAircraftID As Integer = aircraftRec.AircraftID


        ' The four query texts differ only in the tab filter and the IsShelved clause. Each orders
        ' by ItemIndex ascending, and items are appended in that order. componentsArray thus gets
        ' the items in line order, after any items already in it.
        If nTabNumber = -1 Then

            If bHideShelvedItems = True Then
                m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and AircraftID = " & nAircraftID & " Order by ItemIndex ASC"
            Else
                m_sSQLCmd = "select * from Components where Deleted=False and AircraftID = " & nAircraftID & " Order by ItemIndex ASC"
            End If

        Else

            If bHideShelvedItems = True Then
                m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " Order by ItemIndex ASC"
            Else
                m_sSQLCmd = "select * from Components where Deleted=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " Order by ItemIndex ASC"
            End If

        End If

        ' This is the only loader that wraps Open in a Try. FindComponent and the other loaders
        ' let an OleDbException from Open or Fill reach their caller unchanged.
        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        Try
            dbConnection.Open()
        Catch ex As OleDbException

            ' A failed open ends the whole process with exit code 1130 after the message.
            MessageBox.Show("Open failed in LoadComponents." & System.Environment.NewLine & "Please report to Tech Support at 800.555.0100." & System.Environment.NewLine & System.Environment.NewLine & _
                       "Application will close.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            System.Environment.Exit(1130)
            Return False
        End Try


        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        ' Fill needs the connection open. Once it returns, the connection is closed and disposed,
        ' and the loop below reads only the in-memory copy.
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing


        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        ' An empty result returns before any Registration object is made. componentsArray is left
        ' exactly as the caller passed it, including items from earlier calls.
        If nComponentsFound = 0 Then
            Return False
        End If

        Dim decryptObj As New Registration

        bComponentsLoaded = True

        ' This is declared with the first row only so that For Each has a typed loop variable. The
        ' loop reassigns it starting from that same first row, so no row is handled twice or
        ' skipped.
        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)
        Dim componentItem As ACComponent

        ' A new ACComponent is built for each row, so items in componentsArray never share
        ' instance state with each other or with the instance running this method.
        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsAssemblyItem = NullSafeBoolean(recComponent("IsAssemblyItem"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))
            componentItem.HighLightItem = NullSafeBoolean(recComponent("HighlightItem"))
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")

            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            ' Decrypt runs after the TOPAtInstall reset and before the day calculation. Neither of
            ' those steps reads Desc, so the order only affects what the item holds when it is
            ' added.
            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)
            ' Declared inside the loop, so each row starts from 0 and 0. A date-tracked row, or
            ' one whose TrackBy matches no case, passes zeros to SetDaysRemaining and never the
            ' previous row's figures.
            Dim dTotalTime As Double = 0
            Dim dAvgTime As Double = 0

            ' The totals always come from the airframe fields, whatever tab the item is on. A
            ' tab-3 hours item with AirframeHours 3000 and AirframeAvgHours 2.5 gets DaysRemaining
            ' 1200, exactly as an airframe item would. IsItemDue, by contrast, reads figures for
            ' each assembly.
            Select Case componentItem.TrackBy
                Case ACComponent.K_HOURS
                    dTotalTime = aircraftRec.AirframeHours
                    dAvgTime = aircraftRec.AirframeAvgHours
                Case ACComponent.K_CYCLES
                    dTotalTime = aircraftRec.AirframeCycles
                    dAvgTime = aircraftRec.AirframeAvgCycles
                Case ACComponent.K_RIN
                    dTotalTime = aircraftRec.AirframeRIN
                    dAvgTime = aircraftRec.AirframeAvgRIN
                Case ACComponent.K_DATE

                Case ACComponent.K_LANDINGS
                    dTotalTime = aircraftRec.AirframeLandings
                    dAvgTime = aircraftRec.AirframeAvgLandings
            End Select


            'Set the DaysRemaining
            componentItem.SetDaysRemaining(dTotalTime, dAvgTime, componentItem)

            ' Assembly items are dropped here and not in the query, so the row count behind the
            ' return value still includes them.
            If componentItem.IsAssemblyItem = False Then
                If bShelvedItemsOnly = True Then
                    If componentItem.IsShelved = True Then
                        componentsArray.Add(componentItem)
                    End If
                Else
                    If componentItem.IsShelved = False Then
                        componentsArray.Add(componentItem)
                    End If
                End If
            End If

        Next

        ' The items already hold copies of the column values, so disposing the DataSet does not
        ' change what was added to componentsArray.
        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function


    ''' <summary>
    ''' Assembly items are excluded in SQL; shelved items are filtered in memory. No due calculation
    ''' runs, so DueStatus, UnitsRemaining and DaysRemaining stay at their defaults. This is the
    ''' only loader that fills RecLocked and LockedBy.
    ''' </summary>
    Public Function LoadAllComponentsForAC(ByRef componentsArray As ArrayList, _
                                           ByVal nAircraftID As Integer, _
                                           ByVal bShelvedItemsOnly As Boolean) As Boolean

        Dim bComponentsLoaded As Boolean = False

        ' The WHERE clause has no IsShelved or TabNumber condition. Every non-deleted,
        ' non-assembly row of the aircraft comes back, and bShelvedItemsOnly decides in memory
        ' which half is kept.
        m_sSQLCmd = "select * from Components where Deleted=False and IsAssemblyItem=False and AircraftID= " & nAircraftID & " Order by ItemIndex ASC" 'Filter these results

        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If


        Dim decryptObj As New Registration
        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)
        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            ' This loader does not read IsAssemblyItem. The query has already excluded assembly
            ' rows, so the property stays False on every item, which matches the data.
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")

            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))
            componentItem.HighLightItem = NullSafeBoolean(recComponent("HighlightItem"))


            ' The RecLocked and LockedBy columns are read only here. A table without them makes
            ' this loader throw ArgumentException while the other loaders keep working.
            componentItem.RecLocked = NullSafeBoolean(recComponent("RecLocked"))
            componentItem.LockedBy = NullSafeString(recComponent("LockedBy"), "")


            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' Exactly one set is added: shelved items when bShelvedItemsOnly is True, unshelved
            ' items otherwise. No single call returns both.
            If bShelvedItemsOnly = True Then
                If componentItem.IsShelved = True Then
                    componentsArray.Add(componentItem)
                End If
            Else
                If componentItem.IsShelved = False Then
                    componentsArray.Add(componentItem)
                End If
            End If

        Next


        recComponentSet.Dispose()
        recComponentSet = Nothing


        Return bComponentsLoaded
    End Function

    ''' <summary>
    ''' Returns unshelved, non-assembly items of every type for a report. nSortBy selects both the
    ''' SQL order and any in-memory re-sort. Returns True whenever rows were found, even if the
    ''' flight-status filter added none.
    ''' </summary>
    Public Function LoadComponentsForReport(ByVal nAircraftID As Integer, _
                                            ByRef componentsArray As ArrayList, _
                                            ByVal nTabNumber As Integer, _
                                            ByVal nSortBy As Integer, _
                                            ByVal nSortOrder As Integer, _
                                            Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean


        Dim bComponentsLoaded As Boolean = False


        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        ' nSortOrder 2 sorts ascending; any other value sorts descending.
        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        ' This is written before the query runs and before SortComponentsArray at the end of the
        ' method, so anything that reads the Shared field during that sort sees this call's
        ' direction.
        m_nSortOrder = nSortOrder

        ' Codes 128 and 256 order by Description here; SortComponentsArray then re-sorts them by
        ' projected date and by days remaining. Code 2 is re-sorted after decryption because the
        ' SQL order uses the stored text.
        If nSortBy = K_SORTBY_DESCRIPTION Then
            ' Each sort code maps to one ORDER BY column. A code that matches none of them orders
            ' by Description, the same as the description code.
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        ' -1 loads every tab.
        If nTabNumber = -1 Then
            ' The single ORDER BY column is followed by sSortOrder. Sort codes that
            ' SortComponentsArray does not re-sort therefore come back from the database already
            ' in the requested direction.
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        ' Returning here also skips SortComponentsArray, so on an empty result the caller's
        ' variable still refers to the same list object it passed in.
        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            ' Fields are read as in FindComponent, with two differences: ItemIndex is read here
            ' and AircraftID is not.
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            ' The report loaders do not read HighlightItem, so HighLightItem stays False on report
            ' items even when the row has it set.
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' Called for its side effects. It sets DueStatus, UnitsRemaining, DaysRemaining and,
            ' for on-condition items, ProjectedDate. The 30-day window decides only DueStatus; the
            ' day counts stored on the item are the same for any window.
            Dim returnCode As Integer = IsItemDue(componentItem, 30) 'Passing 30 as arbitrary number
            Dim nForcastDays As Integer = 7

            ' Must come after IsItemDue, which supplies DaysRemaining. CInt rounds half to even:
            ' 12.6 days gives 13 days from now, and 2.5 gives 2.
            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtProjectedDate As Date = Now
                ' DaysRemaining is -777 when the item's TrackBy has no case in its helper, which
                ' prints a date 777 days before today. For a TabNumber outside 1 to 10, IsItemDue
                ' changes nothing, DaysRemaining keeps its default of 0, and the printed date is
                ' today.
                dtProjectedDate = dtProjectedDate.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
            End If

            ' The flight-status filter runs after the due calculation, so the filtered-out items
            ' were still evaluated.
            If bFlightStatusItemsOnly = True Then

                If componentItem.IsFlightStatusItem = True Then
                    componentsArray.Add(componentItem)
                End If

            Else

                ' Without the flag, every fetched row is added, on-condition items included. On
                ' tabs 1 to 10 their ProjectedDate then reads "On Condition".
                componentsArray.Add(componentItem)

            End If

        Next

        ' Replaces the list in the caller's variable, as SortComponentsArray describes.
        SortComponentsArray(componentsArray, nSortBy, nSortOrder)


        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function


    ''' <summary>
    ''' Same selection and sort codes as LoadComponentsForReport. On-condition items are zeroed for
    ''' the status layout, and every fetched row is added.
    ''' </summary>
    Public Function LoadComponentsForStatusReport(ByVal nAircraftID As Integer, _
                                                 ByRef componentsArray As ArrayList, _
                                                 ByVal nTabNumber As Integer, _
                                                 ByVal nSortBy As Integer, _
                                                 ByVal nSortOrder As Integer, _
                                                 Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean


        Dim bComponentsLoaded As Boolean = False


        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder

        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            Dim returnCode As Integer = IsItemDue(componentItem, 30) 'Passing 30 as arbitrary number
            Dim nForcastDays As Integer = 7

            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtProjectedDate As Date = Now
                ' ToShortDateString drops the time of day from Now. An item 0.4 days out, which
                ' CInt rounds to 0, prints today's date; one 1.6 days out rounds to 2 and prints
                ' the day after tomorrow.
                dtProjectedDate = dtProjectedDate.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
            End If

            ' Runs after ProjectedDate is settled. On-condition rows show 0 units and 0 days and
            ' sort together under days-remaining order.
            If componentItem.IsOnConditionItem = True Then
                componentItem.UnitsRemaining = 0
                componentItem.DaysRemaining = 0
            End If

            ' Added in every case. On-condition items stay in this report with zero counts,
            ' whereas the due-report loaders drop them.
            componentsArray.Add(componentItem)


        Next

        SortComponentsArray(componentsArray, nSortBy, nSortOrder)

        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function
    ''' <summary>
    ''' The query returns only flight-status items, so no in-memory filter is needed.
    ''' </summary>
    Public Function LoadComponentsForFlightStatusReport(ByVal nAircraftID As Integer, _
                                                    ByRef componentsArray As ArrayList, _
                                                    ByVal nTabNumber As Integer, _
                                                    ByVal nSortBy As Integer, _
                                                    ByVal nSortOrder As Integer) As Boolean


        Dim bComponentsLoaded As Boolean = False


        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder

        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        ' -1 selects every tab. Any other value, 0 included, becomes an exact TabNumber match and
        ' may return no rows. In that case the method returns False and leaves componentsArray
        ' untouched.
        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and IsFlightStatusItem=True and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and IsFlightStatusItem=True and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' NextDue for hours and cycles: InstalledAtHours 1200 + LifeOfPart 600 − TOPAtInstall
            ' 150 = 1650. It is formatted with two decimals and the current culture's group
            ' separator, for example "1,650.00".
            If componentItem.TrackBy = ACComponent.K_HOURS Or componentItem.TrackBy = ACComponent.K_CYCLES Then
                'This is for the status report
                Dim dNextDue As Double = NullSafeDouble(componentItem.InstalledAtHours, 0) + NullSafeDouble(componentItem.LifeOfPart, 0) - NullSafeDouble(componentItem.TOPAtInstall, 0)
                componentItem.NextDue = String.Format("{0:N2}", dNextDue)

            End If
            ' IsItemDue does not read the NextDue just computed. It works from AccumUsage or the
            ' current total, LifeOfPart and the stored dates, so the printed NextDue and the due
            ' result come from separate formulas.
            Dim returnCode As Integer = IsItemDue(componentItem, 30) 'Passing 30 as arbitrary number
            Dim nForcastDays As Integer = 7

            ' A stored DueDate fills an empty ProjectedDate before the fallback below, so a
            ' recorded date wins over Now + DaysRemaining.
            If Not String.IsNullOrEmpty(componentItem.DueDate) And String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                componentItem.ProjectedDate = componentItem.DueDate
            End If

            ' Reached only when both ProjectedDate and DueDate were empty. For an item the helper
            ' found due, DaysRemaining is already a day count of 30 or less, so the printed date
            ' is at most 30 days ahead.
            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtProjectedDate As Date = Now
                dtProjectedDate = dtProjectedDate.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
            End If

            componentsArray.Add(componentItem)

        Next

        SortComponentsArray(componentsArray, nSortBy, nSortOrder)

        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function
    ''' <summary>
    ''' Like LoadComponentsForReport, but it also computes NextDue for hours, cycles, landings and
    ''' RIN. An empty ProjectedDate is filled only from DueDate; there is no computed fallback here.
    ''' </summary>
    Public Function LoadComponentsForDetailReport(ByVal nAircraftID As Integer, _
                                               ByRef componentsArray As ArrayList, _
                                                ByVal nTabNumber As Integer, _
                                                ByVal nSortBy As Integer, _
                                                ByVal nSortOrder As Integer, _
                                                Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean


        Dim bComponentsLoaded As Boolean = False

        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder


        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        ' Declared outside the loop, but each branch that reads it assigns it first, so no value
        ' carries over from the previous row.
        Dim dNextDue As Double = 0
        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' Date tracking is left out, so date items keep an empty NextDue and show "0" after
            ' the checks below. RIN and landings are included on every tab, although elsewhere in
            ' this class only tab 1 has totals for them.
            If componentItem.TrackBy = ACComponent.K_HOURS Or componentItem.TrackBy = ACComponent.K_CYCLES Or componentItem.TrackBy = ACComponent.K_LANDINGS Or componentItem.TrackBy = ACComponent.K_RIN Then
                'This is for the status report
                dNextDue = NullSafeDouble(componentItem.InstalledAtHours, 0) + NullSafeDouble(componentItem.LifeOfPart, 0) - NullSafeDouble(componentItem.TOPAtInstall, 0)
                ' A LifeOfPart of 0 or blank shows NextDue 0, not InstalledAtHours − TOPAtInstall.
                If NullSafeDouble(componentItem.LifeOfPart, 0) = 0 Then dNextDue = 0
                Dim bCompliedViaOH As Boolean = componentItem.CompliedViaOH

                ' Landings print as whole numbers: 1650 becomes "1,650".
                If componentItem.TrackBy = ACComponent.K_LANDINGS Then
                    componentItem.NextDue = String.Format("{0:N0}", dNextDue)
                Else
                    componentItem.NextDue = String.Format("{0:N2}", dNextDue)
                End If

            End If
            ' Runs after NextDue is set. For an on-condition item it puts "On Condition" into
            ' ProjectedDate. That value then counts as non-empty in the DueDate copy below, so a
            ' stored DueDate never replaces it here.
            Dim returnCode As Integer = IsItemDue(componentItem, 30) 'Passing 30 as arbitrary number
            Dim nForcastDays As Integer = 7

            ' On-condition items, and items whose TrackBy gives no NextDue (such as date
            ' tracking), end up showing "0".
            If componentItem.IsOnConditionItem Then
                componentItem.NextDue = ""

            End If
            If String.IsNullOrEmpty(componentItem.NextDue) Then
                componentItem.NextDue = "0"
            End If
            ' DueDate is copied only into an empty ProjectedDate, so a stored ProjectedDate wins
            ' in this loader. The due-report loaders do the opposite and let a set DueDate replace
            ' ProjectedDate.
            If Not String.IsNullOrEmpty(componentItem.DueDate) And String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                componentItem.ProjectedDate = componentItem.DueDate
            End If

            If bFlightStatusItemsOnly = True Then

                If componentItem.IsFlightStatusItem = True Then
                    componentsArray.Add(componentItem)
                End If

            Else

                componentsArray.Add(componentItem)

            End If

        Next

        SortComponentsArray(componentsArray, nSortBy, nSortOrder)

        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function
    ''' <summary>
    ''' Same as LoadComponentsForDetailReport, restricted in SQL to components.
    ''' </summary>
    Public Function LoadONLYComponentsForReport(ByVal nAircraftID As Integer, _
                                               ByRef componentsArray As ArrayList, _
                                                ByVal nTabNumber As Integer, _
                                                ByVal nSortBy As Integer, _
                                                ByVal nSortOrder As Integer, _
                                                Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean


        Dim bComponentsLoaded As Boolean = False

        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder


        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        If nTabNumber = -1 Then
            ' ItemType=2 here is K_TYPE_COMPONENT.
            m_sSQLCmd = "select * from Components where ItemType=2 and Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where ItemType=2 and Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        Dim dNextDue As Double = 0
        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            ' The WHERE clause gives every row here ItemType 2, so this reset never applies and
            ' NextDue below uses the stored TOPAtInstall.
            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' Worked example: InstalledAtHours 800, LifeOfPart 1000 and TOPAtInstall 300 give a
            ' NextDue of 1500. Under a culture that groups with commas, it shows as "1,500.00" for
            ' hours, cycles and RIN, or "1,500" for landings.
            If componentItem.TrackBy = ACComponent.K_HOURS Or componentItem.TrackBy = ACComponent.K_CYCLES Or componentItem.TrackBy = ACComponent.K_LANDINGS Or componentItem.TrackBy = ACComponent.K_RIN Then
                'This is for the status report
                dNextDue = NullSafeDouble(componentItem.InstalledAtHours, 0) + NullSafeDouble(componentItem.LifeOfPart, 0) - NullSafeDouble(componentItem.TOPAtInstall, 0)
                If NullSafeDouble(componentItem.LifeOfPart, 0) = 0 Then dNextDue = 0
                Dim bCompliedViaOH As Boolean = componentItem.CompliedViaOH

                If componentItem.TrackBy = ACComponent.K_LANDINGS Then
                    componentItem.NextDue = String.Format("{0:N0}", dNextDue)
                Else
                    componentItem.NextDue = String.Format("{0:N2}", dNextDue)
                End If

            End If
            ' Every item here is a component, so the helpers take usage from AccumUsage and the
            ' stored limit from DueDate. ProjectedDate plays no part in the due result, although
            ' IsItemDue may still overwrite it for on-condition items.
            Dim returnCode As Integer = IsItemDue(componentItem, 30) 'Passing 30 as arbitrary number
            Dim nForcastDays As Integer = 7

            If componentItem.IsOnConditionItem Then
                componentItem.NextDue = ""

            End If
            If String.IsNullOrEmpty(componentItem.NextDue) Then
                componentItem.NextDue = "0"
            End If
            If Not String.IsNullOrEmpty(componentItem.DueDate) And String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                componentItem.ProjectedDate = componentItem.DueDate
            End If

            If bFlightStatusItemsOnly = True Then

                If componentItem.IsFlightStatusItem = True Then
                    componentsArray.Add(componentItem)
                End If

            Else

                componentsArray.Add(componentItem)

            End If

        Next

        SortComponentsArray(componentsArray, nSortBy, nSortOrder)

        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function
    ''' <summary>
    ''' Components due within nForecastDays, excluding on-condition items. There is no in-memory
    ''' sort, so rows keep the SQL order. Returns True whenever rows were fetched, even if none were
    ''' due.
    ''' </summary>
    Public Function LoadONLYComponentsForDueReport(ByVal nAircraftID As Integer, _
                                        ByVal nForecastDays As Integer, _
                                      ByRef componentsArray As ArrayList, _
                                       ByVal nTabNumber As Integer, _
                                       ByVal nSortBy As Integer, _
                                       ByVal nSortOrder As Integer, _
                                       Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean


        Dim bComponentsLoaded As Boolean = False

        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder


        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        If nTabNumber = K_ALL_COMPONENTS Then
            m_sSQLCmd = "select * from Components where ItemType=2 and Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where ItemType=2 and Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")

            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' IsItemDue's -1 is non-zero, so If reads it as True.
            If IsItemDue(componentItem, nForecastDays) Then

                ' A set DueDate always replaces ProjectedDate. Otherwise an existing ProjectedDate
                ' is kept and only an empty one is computed. Now.AddDays takes the fractional
                ' DaysRemaining without rounding, and ToShortDateString then drops the time of
                ' day.
                If String.IsNullOrEmpty(componentItem.DueDate) Then

                    If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                        Dim dtProjectedDate As Date = Now.AddDays(componentItem.DaysRemaining)
                        componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
                    End If

                Else

                    ' DueDate replaces ProjectedDate even when ProjectedDate already holds a
                    ' value, including the "On Condition" text that IsItemDue wrote. Such an item
                    ' is dropped just below in any case.
                    componentItem.ProjectedDate = componentItem.DueDate

                End If

                ' On-condition items never appear on the due report.
                If componentItem.IsOnConditionItem = False Then
                    componentsArray.Add(componentItem)
                End If

            End If


        Next


        recComponentSet.Dispose()
        recComponentSet = Nothing


        Return bComponentsLoaded
    End Function
    ''' <summary>
    ''' Due items of every type. With bFlightStatusItemsOnly set, other items are not evaluated at
    ''' all and keep their default status. There is no in-memory sort.
    ''' </summary>
    Public Function LoadComponentsForDueReport(ByVal nAircraftID As Integer, _
                                        ByVal nForecastDays As Integer, _
                                      ByRef componentsArray As ArrayList, _
                                       ByVal nTabNumber As Integer, _
                                       ByVal nSortBy As Integer, _
                                       ByVal nSortOrder As Integer, _
                                       Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean


        Dim bComponentsLoaded As Boolean = False

        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder


        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        ' K_ALL_COMPONENTS (-1) loads every tab.
        If nTabNumber = K_ALL_COMPONENTS Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")

            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)
            ' The two branches differ only in the flight-status gate. The due test, the
            ' ProjectedDate fill and the on-condition exclusion are written out in both, so a
            ' change to one branch must be repeated in the other.
            If bFlightStatusItemsOnly = True Then

                If componentItem.IsFlightStatusItem = True Then

                    ' nForecastDays comes from the caller. The helpers test days left against the
                    ' window with less-than-or-equal, so an item 10 days out is included with a
                    ' 14-day forecast and left out with a 7-day one.
                    If IsItemDue(componentItem, nForecastDays) Then

                        If String.IsNullOrEmpty(componentItem.DueDate) Then

                            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                                Dim dtProjectedDate As Date = Now.AddDays(componentItem.DaysRemaining)
                                componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
                            End If

                        Else

                            componentItem.ProjectedDate = componentItem.DueDate

                        End If

                        If componentItem.IsOnConditionItem = False Then
                            componentsArray.Add(componentItem)
                        End If

                    End If

                End If

            Else

                If IsItemDue(componentItem, nForecastDays) Then

                    If String.IsNullOrEmpty(componentItem.DueDate) Then

                        If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                            Dim dtProjectedDate As Date = Now.AddDays(componentItem.DaysRemaining)
                            componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
                        End If

                    Else

                        componentItem.ProjectedDate = componentItem.DueDate

                    End If

                    If componentItem.IsOnConditionItem = False Then
                        componentsArray.Add(componentItem)

                    End If

                End If

            End If


        Next


        recComponentSet.Dispose()
        recComponentSet = Nothing


        Return bComponentsLoaded
    End Function
    ''' <summary>
    ''' On-condition items only. For tabs 1 to 10, IsItemDue sets ProjectedDate to "On Condition",
    ''' so the date fill below applies only to other tabs.
    ''' </summary>
    Public Function LoadOCComponentsForReport(ByVal nAircraftID As Integer, _
                                               ByRef componentsArray As ArrayList, _
                                                ByVal nTabNumber As Integer, _
                                                ByVal nSortBy As Integer, _
                                                ByVal nSortOrder As Integer) As Boolean


        Dim bComponentsLoaded As Boolean = False


        Dim sSortOrder As String = ""
        Dim sSortCriteria As String = ""
        Dim sSortSQL As String = ""
        Dim bItemComplete As Boolean = False

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC" 'ascending order
        Else
            sSortOrder = "DESC" 'descending order
        End If

        m_nSortOrder = nSortOrder


        If nSortBy = K_SORTBY_DESCRIPTION Then
            sSortCriteria = "Order By Description"
        ElseIf nSortBy = K_SORTBY_TYPE Then
            sSortCriteria = "Order By ItemType"
        ElseIf nSortBy = K_SORTBY_ATA Then
            sSortCriteria = "Order By ATA"
        ElseIf nSortBy = K_SORTBY_PARTNUM Then
            sSortCriteria = "Order By AssyPartNum"
        ElseIf nSortBy = K_SORTBY_SERIALNUM Then
            sSortCriteria = "Order By SerialNum"
        ElseIf nSortBy = K_SORTBY_TRACKEDBY Then
            sSortCriteria = "Order By TrackBY"
        ElseIf nSortBy = K_SORTBY_PROJECTEDDATE Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_DAYSREMAINING Then
            sSortCriteria = "Order by Description"
        ElseIf nSortBy = K_SORTBY_LOCATION Then
            sSortCriteria = "Order By Location"
        ElseIf nSortBy = K_SORTBY_COMMENTS Then
            sSortCriteria = "Order By Notes"
        ElseIf nSortBy = K_SORTBY_LINENUM Then
            sSortCriteria = "Order By ItemIndex"
        Else
            sSortCriteria = "Order by Description"
        End If

        If nTabNumber = -1 Then
            ' IsOnConditionItem=True leads both WHERE clauses, so every item built here is on
            ' condition. For tabs 1 to 10, IsItemDue replaces its ProjectedDate with the
            ' on-condition text.
            m_sSQLCmd = "select * from Components where IsOnConditionItem=True and Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        Else
            m_sSQLCmd = "select * from Components where IsOnConditionItem=True and Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortCriteria & " " & sSortOrder 'Filter these results
        End If


        Dim dbConnection As New OleDb.OleDbConnection(m_WorkConnStr)
        dbConnection.Open()

        Dim sTestSQL As String = m_sSQLCmd

        Dim dbComponents As New OleDb.OleDbDataAdapter(m_sSQLCmd, dbConnection)

        Dim recComponentSet As New DataSet
        dbComponents.Fill(recComponentSet, "Components")
        dbConnection.Close()
        dbConnection.Dispose()
        dbConnection = Nothing

        Dim nComponentsFound As Integer

        nComponentsFound = recComponentSet.Tables("Components").Rows.Count

        If nComponentsFound = 0 Then
            Return False
        End If
        Dim decryptObj As New Registration

        bComponentsLoaded = True

        Dim recComponent As DataRow = recComponentSet.Tables("Components").Rows(0)

        Dim componentItem As ACComponent

        For Each recComponent In recComponentSet.Tables("Components").Rows
            componentItem = New ACComponent

            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(recComponent("ID"), -1)
            componentItem.Desc = NullSafeString(recComponent("Description"), "")
            componentItem.TabNumber = NullSafeInteger(recComponent("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(recComponent("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(recComponent("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(recComponent("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(recComponent("SerialNum"), "")
            componentItem.ATA = NullSafeString(recComponent("ATA"), "")
            componentItem.IRN = NullSafeString(recComponent("IRN"), "")
            componentItem.Location = NullSafeString(recComponent("Location"), "")
            componentItem.TrackBy = NullSafeInteger(recComponent("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(recComponent("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(recComponent("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(recComponent("SinceOHHours"), "")

            componentItem.InstalledAtHours = NullSafeString(recComponent("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(recComponent("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(recComponent("LifeOfPart"), "")

            componentItem.ProjectedDate = NullSafeString(recComponent("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(recComponent("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(recComponent("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(recComponent("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(recComponent("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(recComponent("TaskNotes"), "")
            componentItem.Notes = NullSafeString(recComponent("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(recComponent("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(recComponent("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(recComponent("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(recComponent("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(recComponent("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(recComponent("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(recComponent("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(recComponent("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(recComponent("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(recComponent("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(recComponent("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(recComponent("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(recComponent("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(recComponent("EnteredBy"), "")
            componentItem.EnteredOn = CDate(recComponent("EnteredOn"))

            If componentItem.ItemType <> ACComponent.K_TYPE_COMPONENT Then
                componentItem.TOPAtInstall = "0"
            End If

            componentItem.Desc = decryptObj.Decrypt(componentItem.Desc)

            ' Unlike the status loader, this one does not zero UnitsRemaining and DaysRemaining
            ' afterwards. A days-remaining sort therefore orders these items by the figures the
            ' helpers left.
            Dim returnCode As Integer = IsItemDue(componentItem, 30) 'Passing 30 as arbitrary number
            Dim nForcastDays As Integer = 7

            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtProjectedDate As Date = Now
                dtProjectedDate = dtProjectedDate.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtProjectedDate.ToShortDateString
            End If

            ' Every on-condition row is added, with no due filter. DueStatus is the only sign of
            ' whether the helper counted the item due.
            componentsArray.Add(componentItem)


        Next

        SortComponentsArray(componentsArray, nSortBy, nSortOrder)

        recComponentSet.Dispose()
        recComponentSet = Nothing

        Return bComponentsLoaded
    End Function

    ''' <summary>
    ''' Returns K_STATUS_DUE, K_STATUS_PENDING or K_STATUS_NULL, worked out from this instance's own
    ''' fields and the usage in itemTimes. The result is not stored in DueStatus, and
    ''' K_STATUS_ONCONDITION is never returned. Pending means within K_ALERT_DAYS days of the limit.
    ''' </summary>
    Public Function SetDueStatus(ByVal itemTimes As _ItemTimes, ByVal nTabNum As Integer) As Integer
        'Figure the number of units out, then figure days to get to num units remaining

        Dim dNewUnitsTotal, dInstalledAtUnits, dSinceOHUnits As Double
        ' Each branch below can only raise the status from K_STATUS_NULL. An ItemType or TrackBy
        ' that matches no case, including the -1 that a null column loads as, returns
        ' K_STATUS_NULL.
        Dim nStatus As Integer = ACComponent.K_STATUS_NULL
        Dim dUnitsRemaining As Double = 0
        Dim dAvgUnits As Double = 0
        Dim dLifeOfPartUnits As Double = 0
        ' nDueLimit and the day counts are Integers, so each division result is rounded to whole
        ' days as it is assigned.
        Dim nDueLimit As Integer = 0

        Dim dTotalTime As Double = 0
        Dim dAvgTime As Double = 0
        Dim dInstalledAt As Double = 0
        Dim dLifeOfPart As Double = 0

        Dim nDaysInDue As Integer = 0
        Dim nDaysLeft As Integer = 0
        Dim nDaysFromToday As Integer = 0
        dNewUnitsTotal = 0
        dInstalledAtUnits = 0
        Dim dSinceOHTotalUnits As Double = 0
        Dim dLifeOfPartTotalUnits As Double = 0

        ' The total for this tab and TrackBy goes into dSinceOHTotalUnits. Date tracking and
        ' unmapped combinations leave it and dAvgTime at 0.
        SetTotalAndAvgTimes(nTabNum, Me.TrackBy, itemTimes, dSinceOHTotalUnits, dAvgTime)

        ' dInstalledAt and dInstalledAtUnits are both read from InstalledAtHours and hold the same
        ' number. The cycles branches test dInstalledAtUnits, so they compare the same quantity as
        ' the other branches.
        dInstalledAt = NullSafeDouble(InstalledAtHours, 0)
        dLifeOfPart = NullSafeDouble(LifeOfPart, 0)

        dInstalledAtUnits = NullSafeDouble(InstalledAtHours, 0)

        ' The branch depends on this instance's ItemType and TrackBy; nTabNum only chooses which
        ' totals SetTotalAndAvgTimes returns. Call this method on the item being judged, not on a
        ' separate helper instance.
        Select Case Me.ItemType

            Case ACComponent.K_TYPE_AD, ACComponent.K_TYPE_SERVICE_INFO, ACComponent.K_TYPE_INSPECTION, ACComponent.K_TYPE_PUBLICATION
                Select Case Me.TrackBy
                    Case ACComponent.K_HOURS
                        ' The test is strictly greater, so usage exactly at the limit is not due.
                        ' It falls through to the pending check with 0 days to go.
                        If dSinceOHTotalUnits - dInstalledAt > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                        Else
                            ' A zero average would make the day arithmetic divide by zero. 1
                            ' treats the units as days.
                            If dAvgTime = 0 Then dAvgTime = 1
                            ' Assigning to an Integer rounds. Worked example: a life of 100 hours
                            ' at 2 per day gives a 50-day limit. 90 hours used is 45 days, and 45
                            ' − 50 = −5. That becomes 5 below, which is within 7 days, so the item
                            ' is pending.
                            nDueLimit = dLifeOfPart / dAvgTime
                            nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                            ' Only the distance from the limit matters, so it is made positive
                            ' before comparing with K_ALERT_DAYS.
                            If nDaysInDue < 0 Then nDaysInDue *= -1
                            If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING
                        End If
                    ' Cycles repeat the hours logic with cycle figures. On tabs 2 to 10, hours and
                    ' cycles are the only counters that have figures in itemTimes.
                    Case ACComponent.K_CYCLES

                        If dSinceOHTotalUnits - dInstalledAtUnits > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nDueLimit = dLifeOfPart / dAvgTime
                            nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                            If nDaysInDue < 0 Then nDaysInDue *= -1
                            If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING
                        End If

                    ' On tabs 2 to 10 the RIN total stays 0 and the average becomes 1. With
                    ' non-negative InstalledAtHours and LifeOfPart, the due test can never pass.
                    ' The item is pending only when their sum is 7 or less: installed at 3 with a
                    ' life of 4 gives a distance of 7.
                    Case ACComponent.K_RIN

                        If dSinceOHTotalUnits - dInstalledAt > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nDueLimit = dLifeOfPart / dAvgTime
                            nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                            If nDaysInDue < 0 Then nDaysInDue *= -1
                            If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING
                        End If

                    ' Date tracking ignores itemTimes and the tab. Only the stored text and the
                    ' current time decide the result.
                    Case ACComponent.K_DATE

                        Dim dtDueDate As New Date()

                        Dim sDueDate As String = ""

                        ' ProjectedDate takes priority over DueDate when both are set.
                        If Not String.IsNullOrEmpty(Me.ProjectedDate) Then
                            sDueDate = Me.ProjectedDate
                        Else
                            sDueDate = Me.DueDate
                        End If

                        ' A string that does not convert to a date lands in the Catch, and the
                        ' status stays K_STATUS_NULL.
                        Try
                            ' CType on a String parses with the current culture, so the same
                            ' stored text may read as a date on one machine and fall into the
                            ' Catch on another.
                            dtDueDate = CType(sDueDate, Date)


                            ' A date string without a time parses to midnight, so a date of today
                            ' is already at or before Now and counts as due. A date three days
                            ' ahead is pending. A date eight days ahead lies beyond Now plus
                            ' K_ALERT_DAYS and stays K_STATUS_NULL.
                            If dtDueDate <= Now Then
                                nStatus = ACComponent.K_STATUS_DUE
                            ElseIf dtDueDate <= Now.AddDays(K_ALERT_DAYS) Then
                                nStatus = ACComponent.K_STATUS_PENDING
                            End If

                        Catch
                            'Do nothing - not a date if we get here

                        End Try

                    ' Like RIN, landings receive figures from SetTotalAndAvgTimes only on tab 1.
                    Case ACComponent.K_LANDINGS

                        If dSinceOHTotalUnits - dInstalledAt > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nDueLimit = dLifeOfPart / dAvgTime
                            nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                            If nDaysInDue < 0 Then nDaysInDue *= -1
                            If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING
                        End If

                End Select

            ' Components use the same tests as the other types, but Exit Select leaves the TrackBy
            ' block as soon as the item is due.
            Case ACComponent.K_TYPE_COMPONENT
                Select Case Me.TrackBy
                    Case ACComponent.K_HOURS
                        If dSinceOHTotalUnits - dInstalledAt > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                            Exit Select
                        End If

                        ' Reached only when the due test failed, so this part can give only
                        ' pending or null, the same as the Else branches used for the other item
                        ' types.
                        If dAvgTime = 0 Then dAvgTime = 1
                        nDueLimit = dLifeOfPart / dAvgTime
                        nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                        If nDaysInDue < 0 Then nDaysInDue *= -1
                        If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING

                    Case ACComponent.K_CYCLES

                        If dSinceOHTotalUnits - dInstalledAtUnits > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                            Exit Select
                        End If

                        If dAvgTime = 0 Then dAvgTime = 1
                        nDueLimit = dLifeOfPart / dAvgTime
                        nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                        If nDaysInDue < 0 Then nDaysInDue *= -1
                        If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING

                    Case ACComponent.K_RIN

                        If dSinceOHTotalUnits - dInstalledAt > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                            Exit Select
                        End If

                        If dAvgTime = 0 Then dAvgTime = 1
                        nDueLimit = dLifeOfPart / dAvgTime
                        nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                        If nDaysInDue < 0 Then nDaysInDue *= -1
                        If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING

                    ' Components prefer ProjectedDate here as well. The IsItemDue helpers do the
                    ' opposite for components and read DueDate, so the two methods can judge the
                    ' same component from different dates.
                    Case ACComponent.K_DATE

                        Dim dtDueDate As New Date()

                        Dim sDueDate As String = ""

                        If Not String.IsNullOrEmpty(Me.ProjectedDate) Then
                            sDueDate = Me.ProjectedDate
                        Else
                            sDueDate = Me.DueDate
                        End If

                        Try
                            dtDueDate = CType(sDueDate, Date)

                            If dtDueDate <= Now Then
                                nStatus = ACComponent.K_STATUS_DUE
                            ElseIf dtDueDate <= Now.AddDays(K_ALERT_DAYS) Then
                                nStatus = ACComponent.K_STATUS_PENDING
                            End If

                        Catch
                            'Do nothing - not a date if we get here

                        End Try

                    Case ACComponent.K_LANDINGS

                        If dSinceOHTotalUnits - dInstalledAt > dLifeOfPart Then
                            'Due now
                            nStatus = ACComponent.K_STATUS_DUE
                            Exit Select
                        End If

                        If dAvgTime = 0 Then dAvgTime = 1
                        nDueLimit = dLifeOfPart / dAvgTime
                        nDaysInDue = ((dSinceOHTotalUnits - dInstalledAt) / dAvgTime) - nDueLimit
                        If nDaysInDue < 0 Then nDaysInDue *= -1
                        If nDaysInDue <= K_ALERT_DAYS Then nStatus = ACComponent.K_STATUS_PENDING
                End Select
        End Select

        ' Assigning to the function name sets its return value. The function ends right after, so
        ' this acts as Return nStatus.
        SetDueStatus = nStatus
    End Function

    ''' <summary>
    ''' Sets compRec.DaysRemaining to total ÷ average: 4200 hours at 3 per day gives 1400. If either
    ''' value is 0 the result is -1, which is what date tracking and unmatched codes receive.
    ''' </summary>
    Public Sub SetDaysRemaining(ByVal dUnitTotalVal As Double, ByVal dUnitAvgVal As Double, ByRef compRec As ACComponent)

        ' -1 is the result whenever no division takes place.
        Dim dDaysRemaining As Double = -1

        ' Only zero is excluded; negative figures still divide. A total of -100 at 2 per day
        ' stores -50.
        If (dUnitTotalVal <> 0) And (dUnitAvgVal <> 0) Then

            Try
                ' Double division in .NET does not throw, so it is the zero test above that keeps
                ' infinity and NaN out of DaysRemaining.
                dDaysRemaining = dUnitTotalVal / dUnitAvgVal
            Catch
                dDaysRemaining = -1
            End Try

        End If

        ' Only compRec is written. This instance's own fields change only when compRec is the same
        ' object, as happens in LoadComponents.
        compRec.DaysRemaining = dDaysRemaining

    End Sub

    ''' <summary>
    ''' Picks the total and average in itemTimes for a tab and TrackBy. Tab 1 covers hours, cycles,
    ''' RIN and landings. Tabs 2 to 10 cover hours and cycles only. Any unmatched tab or TrackBy
    ''' leaves dTotalTime and dAvgTime as the caller passed them in.
    ''' </summary>
    Public Sub SetTotalAndAvgTimes(ByVal nTabNum As Integer, ByVal nTrackBy As Integer, ByVal itemTimes As _ItemTimes, ByRef dTotalTime As Double, ByRef dAvgTime As Double)

        Select Case nTabNum

            ' Tab 1 is the airframe, tabs 2 to 5 are engines 1 to 4, tabs 6 to 9 are propellers 1
            ' to 4, and tab 10 is the APU.
            Case 1
                ' Tab 1 maps all four counters to the airframe fields of itemTimes.
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dAFTotalHours
                        dAvgTime = itemTimes.dAFAvgHours
                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dAFTotalCycles
                        dAvgTime = itemTimes.dAFAvgCycles
                    Case ACComponent.K_RIN
                        dTotalTime = itemTimes.dAFTotalRIN
                        dAvgTime = itemTimes.dAFAvgRIN
                    ' 3 is K_DATE. The caller's values are left as passed, which in SetDueStatus
                    ' means 0 and 0.
                    Case 3
                        'Do nothing, return 0
                    Case ACComponent.K_LANDINGS
                        dTotalTime = itemTimes.dAFTotalLandings
                        dAvgTime = itemTimes.dAFAvgLandings
                End Select

            Case 2
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dEng1TotalHours
                        dAvgTime = itemTimes.dEng1AvgHours
                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dEng1TotalCycles
                        dAvgTime = itemTimes.dEng1AvgCycles
                    ' 2 and 3 are K_RIN and K_DATE. K_LANDINGS matches no Case at all but ends the
                    ' same way, with the caller's values left as passed.
                    Case 2, 3

                        'Do Nothing - Return 0
                End Select

            Case 3
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dEng2TotalHours
                        dAvgTime = itemTimes.dEng2AvgHours
                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dEng2TotalCycles
                        dAvgTime = itemTimes.dEng2AvgCycles
                    Case 2, 3
                        'Do Nothing - Return 0
                End Select

            Case 4
                Select Case nTrackBy
                    Case ACComponent.K_HOURS

                        dTotalTime = itemTimes.dEng3TotalHours
                        dAvgTime = itemTimes.dEng3AvgHours

                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dEng3TotalCycles
                        dAvgTime = itemTimes.dEng3AvgCycles
                    Case 2, 3
                        'Do Nothing - Return 0
                End Select

            Case 5
                Select Case nTrackBy
                    Case ACComponent.K_HOURS

                        dTotalTime = itemTimes.dEng4TotalHours
                        dAvgTime = itemTimes.dEng4AvgHours

                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dEng4TotalCycles
                        dAvgTime = itemTimes.dEng4AvgCycles
                    Case 2, 3
                        'Do Nothing - Return 0
                End Select

            Case 6
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dProp1TotalHours
                        dAvgTime = itemTimes.dProp1AvgHours

                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dProp1TotalCycles
                        dAvgTime = itemTimes.dProp1AvgCycles
                    Case 2, 3
                        'Do Nothing - Return 0
                End Select

            Case 7
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dProp2TotalHours
                        dAvgTime = itemTimes.dProp2AvgHours
                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dProp2TotalCycles
                        dAvgTime = itemTimes.dProp2AvgCycles
                    Case 2, 3
                        'Do Nothing
                End Select

            Case 8
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dProp3TotalHours
                        dAvgTime = itemTimes.dProp3AvgHours

                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dProp3TotalCycles
                        dAvgTime = itemTimes.dProp3AvgCycles
                    Case 2, 3
                        'Do Nothing
                End Select

            Case 9
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dProp4TotalHours
                        dAvgTime = itemTimes.dProp4AvgHours

                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dProp4TotalCycles
                        dAvgTime = itemTimes.dProp4AvgCycles
                    Case 2, 3
                        'Do Nothing
                End Select

            ' Tab 10 is the last mapped tab. Tab 0, negative tabs and tabs 11 and above fall
            ' through the outer Select with no assignment.
            Case 10
                Select Case nTrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = itemTimes.dAPUTotalHours
                        dAvgTime = itemTimes.dAPUAvgHours
                    Case ACComponent.K_CYCLES
                        dTotalTime = itemTimes.dAPUTotalCycles
                        dAvgTime = itemTimes.dAPUAvgCycles
                    Case 2, 3
                        'Do Nothing
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Re-sorts in memory only for the codes that have a comparer here: 2, 8, 16, 32, 64, 128, 256
    ''' and 1024. Codes 4, 512, 2048 and unknown codes keep the order the SQL query produced.
    ''' </summary>
    Public Sub SortComponentsArray(ByRef componentsArray As ArrayList, _
                                    ByVal nSortby As Integer, _
                                    ByVal nSortOrder As Integer)

        ' Each branch sorts a copy, because the caller's list is cleared next. The items survive
        ' in tmpArray and are then copied into a fresh list.
        If nSortby = K_SORTBY_DESCRIPTION Then
            Dim tmpArray As New ArrayList(componentsArray)
            ' ArrayList.Sort is not stable, so items the comparer treats as equal need not keep
            ' the order the SQL query gave them.
            tmpArray.Sort(New CompareDesc())
            componentsArray.Clear()
            ' componentsArray is ByRef, so the caller's variable ends up holding a new list. The
            ' old list object is cleared first, so any other reference to it is left empty.
            componentsArray = New ArrayList(tmpArray)
            ' Clearing tmpArray only drops its references; the items stay reachable through the
            ' new list.
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_ATA Then
            Dim tmpArray As New ArrayList(componentsArray)
            tmpArray.Sort(New CompareATA())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_PARTNUM Then
            Dim tmpArray As New ArrayList(componentsArray)
            tmpArray.Sort(New ComparePartNum())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_SERIALNUM Then
            Dim tmpArray As New ArrayList(componentsArray)
            tmpArray.Sort(New CompareSerialNum())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_PROJECTEDDATE Then
            Dim tmpArray As New ArrayList(componentsArray)
            ' The ProjectedDate this comparer receives may be a short date string built by a
            ' loader, a stored value, or the "On Condition" text written by IsItemDue.
            tmpArray.Sort(New CompareProjectedDate())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_COMMENTS Then
            Dim tmpArray As New ArrayList(componentsArray)
            tmpArray.Sort(New CompareComments())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_TRACKEDBY Then
            Dim tmpArray As New ArrayList(componentsArray)
            ' CompareTracking receives the raw TrackBy codes, including -1 for a null column.
            tmpArray.Sort(New CompareTracking())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()

        ElseIf nSortby = K_SORTBY_DAYSREMAINING Then
            Dim tmpArray As New ArrayList(componentsArray)
            ' The days compared are the DaysRemaining values the loader left: the helpers'
            ' figures, 0 for on-condition items in the status loader, or -777 where no TrackBy
            ' case ran.
            tmpArray.Sort(New CompareDaysRemaining())
            componentsArray.Clear()
            componentsArray = New ArrayList(tmpArray)
            tmpArray.Clear()


        End If

    End Sub

    ''' <summary>
    ''' Chooses a helper by TabNumber: 1 is the airframe, 2 to 5 are engines, 6 to 9 are propellers
    ''' and 10 is the APU. The helpers return Boolean, and VB turns True into -1, so a due item
    ''' comes back as -1 rather than K_STATUS_DUE (2). Callers should test the result for non-zero.
    ''' Any other TabNumber returns 0 and leaves the item unchanged. CustomRpt.m_SelectedAircraft
    ''' must already hold the item's aircraft, because every helper reads totals and averages from
    ''' it.
    ''' </summary>
    Public Function IsItemDue(ByRef aircraftItem As ACComponent, ByVal nForecastDays As Integer, Optional ByVal bCheckPending As Boolean = False) As Integer

        Dim nReturnStatus As Integer = 0
        ' Only TabNumber selects the helper here; each helper then branches on TrackBy and
        ' ItemType. A TabNumber of -1 from a null column returns 0 and leaves the item unchanged.
        Dim nTabNum As Integer = aircraftItem.TabNumber

        Select Case nTabNum
            Case 1

                'Airframe
                nReturnStatus = IsAirframeItemDue(aircraftItem, nForecastDays, bCheckPending)

            ' Tabs 2 to 5 share one helper. Inside it, GetTotalTime and GetAverageTime pick the
            ' engine by the same TabNumber.
            Case 2, 3, 4, 5

                'Engine
                nReturnStatus = IsEngineItemDue(aircraftItem, nForecastDays, bCheckPending)

            Case 6, 7, 8, 9
                nReturnStatus = IsPropItemDue(aircraftItem, nForecastDays, bCheckPending)
            Case 10
                'APU
                nReturnStatus = IsAPUItemDue(aircraftItem, nForecastDays, bCheckPending)
        End Select

        Return nReturnStatus

    End Function

    ''' <summary>
    ''' Covers all five TrackBy codes. Totals come straight from the airframe fields of
    ''' CustomRpt.m_SelectedAircraft rather than through GetTotalTime.
    ''' </summary>
    Private Function IsAirframeItemDue(ByRef aircraftItem As ACComponent, _
                                       ByVal nForecastDays As Integer, _
                                       Optional ByVal bCheckPending As Boolean = False) As Boolean


        Dim dAvgTime As Double = 0
        Dim dInstalledAtTime As Double = 0
        Dim dTotalTime As Double = 0
        Dim dInstalledAtUnits As Double = 0 'Installed at value for units
        Dim dLifeOfPart As Double = 0
        Dim dLifeInDays As Double = 0
        ' Starts at K_DEFAULT_REMAINING, so a TrackBy with no case below reaches the final
        ' DaysRemaining assignment still at -777.
        Dim UnitsRemaining As Double = -777
        Dim sUnitsRemainingLabelTxt As String = ""
        Dim dtCurrentDate As New Date()
        Dim nDaysRemaining As Integer = 0
        Dim nReturnStatus As Integer = 0
        Dim dtDueDate As New Date
        Dim nUnitsRemaining As Integer = 0
        ' Captured once, so every DateDiff in this call measures from the same moment.
        dtCurrentDate = Now()

        Select Case aircraftItem.TrackBy
            Case ACComponent.K_HOURS

                ' GetAverageTime replaces a zero average with 1, so dAvgTime is never 0 here and
                ' the division below always has a non-zero divisor.
                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    ' Components measure usage from AccumUsage. Other item types measure it as the
                    ' airframe total minus InstalledAtHours: 4200 − 4000 = 200 hours used.
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = CustomRpt.m_SelectedAircraft.AirframeHours
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                ' Raw units left, before any conversion to days. LifeOfPart 1000 with 1040 used
                ' gives -40, meaning the limit has already been passed.
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                ' Rounded here for the UnitsRemaining property, before the division below turns
                ' the local into days. CType rounds half to even, so 12.5 units store 12. A figure
                ' beyond the Integer range throws OverflowException.
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining, Integer).ToString
                ' Worked example: LifeOfPart 500 and AccumUsage 380 leave 120 units; at 2.5 per
                ' day that is 48 days. Units already used up give 0 days, which is always inside
                ' the forecast window.
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                ' The block runs when Util.IsDate accepts the text or when it is exactly the
                ' on-condition text. Anything else leaves the usage projection as the only figure.
                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    ' The on-condition text sets nDaysToDue to 0 but skips the comparison, so the
                    ' usage figure stands unchanged.
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        ' Whole days from the captured Now to the stored date. A date in the past
                        ' gives a negative count, which is lower than any non-negative usage
                        ' figure and so replaces it: a DueDate five days ago gives -5, which is
                        ' due in every window.
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        ' A stored date closer than the usage projection wins. With 48 days by
                        ' usage and a date 30 days out, 30 remains. A later date never extends the
                        ' usage figure.
                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If

                    End If
                End If


                ' K_DEFAULT_REMAINING marks a value that was never computed, and the due test
                ' skips it. Any count at or below nForecastDays is due, including negative counts
                ' from dates already past.
                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If

            ' Cycles follow the hours steps exactly, with AirframeCycles as the current total for
            ' non-component items.
            Case ACComponent.K_CYCLES
                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = CustomRpt.m_SelectedAircraft.AirframeCycles
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If

                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If

            ' RIN uses AirframeRIN as the current total for non-component items, and
            ' AirframeAvgRIN through GetAverageTime.
            Case ACComponent.K_RIN

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = CustomRpt.m_SelectedAircraft.AirframeRIN
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                ' The date check here tests only Util.IsDate and has no separate branch for the
                ' on-condition text, unlike the hours, cycles and landings branches.
                If Util.IsDate(sDueDate) Then
                    nDaysToDue = 0
                    dtDueDate = CType(sDueDate, Date)
                    nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                    If nDaysToDue < UnitsRemaining Then
                        UnitsRemaining = nDaysToDue
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If


            ' No usage figure is read for date tracking. UnitsRemaining becomes a whole-day count,
            ' and nUnitsRemaining stays 0, which is what the UnitsRemaining property receives.
            Case ACComponent.K_DATE
                Dim bOnConditionItem As Boolean = False

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then

                    ' K_ON_CONDITION_DATE is matched as exact text. The date counts as on
                    ' condition only when it is stored in that same format; any other spelling of
                    ' that day is parsed and tested like an ordinary date.
                    If sDueDate <> K_ON_CONDITION_DATE And sDueDate <> K_ON_CONDITION_STR Then
                        bOnConditionItem = False
                        dtDueDate = CType(sDueDate, Date)
                    Else
                        bOnConditionItem = True
                        ' Now stands in for the on-condition date, so DateDiff gives 0, and
                        ' bOnConditionItem then keeps the item from being reported due.
                        dtDueDate = Now()
                    End If

                Else
                    ' A date-tracked item with no parseable date counts as due today. DateDiff
                    ' gives 0, which passes the forecast test for any window of 0 days or more.
                    dtDueDate = Now()
                End If

                Dim nDaysToDue As Integer = 0
                ' Counts days from now to the due date. A date three days in the past gives -3,
                ' which is due.
                UnitsRemaining = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                ' An on-condition date is never due, whatever the forecast window.
                If UnitsRemaining <= nForecastDays And bOnConditionItem = False Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If


            ' Landings read AirframeLandings here and AirframeAvgLandings through GetAverageTime.
            ' This helper is the only one with a landings case.
            Case ACComponent.K_LANDINGS

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = CustomRpt.m_SelectedAircraft.AirframeLandings
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If

        End Select

        ' Writing "On Condition" into ProjectedDate means the loaders, which fill an empty
        ' ProjectedDate after this call, never give on-condition items a computed date. Anything
        ' that reads ProjectedDate must allow for this text instead of a date.
        If aircraftItem.IsOnConditionItem = True Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If

        ' These two lines run for every TrackBy, due or not. UnitsRemaining gets the raw units
        ' left, rounded to an Integer (0 for date tracking). DaysRemaining gets the day count,
        ' which is still -777 when TrackBy matched no case above.
        aircraftItem.UnitsRemaining = nUnitsRemaining
        aircraftItem.DaysRemaining = UnitsRemaining

        If nReturnStatus <> K_STATUS_NULL Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Covers hours, cycles, RIN and date. An item tracked by landings matches no case: it keeps
    ''' its previous DueStatus, gets DaysRemaining -777 and returns False. Totals come from
    ''' GetTotalTime.
    ''' </summary>
    Private Function IsEngineItemDue(ByRef aircraftItem As ACComponent, _
                                             ByVal nForecastDays As Integer, _
                                             Optional ByVal bCheckPending As Boolean = False) As Boolean


        Dim dAvgTime As Double = 0
        Dim dInstalledAtTime As Double = 0
        Dim dTotalTime As Double = 0
        Dim dInstalledAtUnits As Double = 0 'Installed at value for units
        Dim dLifeOfPart As Double = 0
        Dim dLifeInDays As Double = 0
        Dim UnitsRemaining As Double = -777
        Dim sUnitsRemainingLabelTxt As String = ""
        Dim dtCurrentDate As New Date()
        Dim nDaysRemaining As Integer = 0
        Dim nReturnStatus As Integer = 0
        Dim dtDueDate As New Date
        Dim nUnitsRemaining As Integer = 0
        dtCurrentDate = Now()

        ' There is no K_LANDINGS case here, so a landings item goes straight to the common tail
        ' below.
        Select Case aircraftItem.TrackBy
            Case ACComponent.K_HOURS

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' GetTotalTime picks the engine for TabNumber 2 to 5. A tab-3 hours item with
                    ' Eng2Hours 6100 and InstalledAtHours 5900 has used 200 hours. With a life of
                    ' 250 and 5 hours per day it has 10 days left, which is due within a 30-day
                    ' window.
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If


                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                ' "On Condition" text skips the date comparison and keeps the usage projection.
                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If

            ' Cycles use the same engine mapping, reading Eng1Cycles to Eng4Cycles and the
            ' matching averages.
            Case ACComponent.K_CYCLES

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If

            ' Engines have no RIN figures: GetTotalTime returns 0 and GetAverageTime returns 1. A
            ' non-component item installed at 50 with a life of 100 therefore has 100 − (0 − 50) =
            ' 150 units left, read as 150 days.
            Case ACComponent.K_RIN

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If


            ' The date branch is the same as in the airframe helper; no engine figures are read.
            Case ACComponent.K_DATE
                Dim bOnConditionItem As Boolean = False

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then

                    If sDueDate <> K_ON_CONDITION_DATE And sDueDate <> K_ON_CONDITION_STR Then
                        bOnConditionItem = False
                        dtDueDate = CType(sDueDate, Date)
                    Else
                        bOnConditionItem = True
                        dtDueDate = Now()
                    End If

                Else
                    dtDueDate = Now()
                End If

                Dim nDaysToDue As Integer = 0
                UnitsRemaining = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                If UnitsRemaining <= nForecastDays And bOnConditionItem = False Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If

        End Select

        ' As in the airframe helper, the on-condition text is written after the TrackBy work. A
        ' later IsItemDue call on the same non-component, date-tracked object then reads that text
        ' as its date and never reports it due.
        If aircraftItem.IsOnConditionItem = True Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If

        aircraftItem.UnitsRemaining = nUnitsRemaining
        aircraftItem.DaysRemaining = UnitsRemaining
        If nReturnStatus <> K_STATUS_NULL Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same shape as IsEngineItemDue, for propeller tabs 6 to 9. Landings tracking matches no case
    ''' and ends with DaysRemaining -777.
    ''' </summary>
    Private Function IsPropItemDue(ByRef aircraftItem As ACComponent, _
                             ByVal nForecastDays As Integer, _
                              Optional ByVal bCheckPending As Boolean = False) As Boolean


        Dim dAvgTime As Double = 0
        Dim dInstalledAtTime As Double = 0
        Dim dTotalTime As Double = 0
        Dim dInstalledAtUnits As Double = 0 'Installed at value for units
        Dim dLifeOfPart As Double = 0
        Dim dLifeInDays As Double = 0
        Dim UnitsRemaining As Double = -777
        Dim sUnitsRemainingLabelTxt As String = ""
        Dim dtCurrentDate As New Date()
        Dim nDaysRemaining As Integer = 0
        Dim nReturnStatus As Integer = 0
        Dim dtDueDate As New Date
        Dim nUnitsRemaining As Integer = 0
        dtCurrentDate = Now()

        Select Case aircraftItem.TrackBy
            Case ACComponent.K_HOURS

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' GetTotalTime picks propellers 1 to 4 for tabs 6 to 9. A tab-8 hours item
                    ' with Prop3Hours 2400 and InstalledAtHours 2100 has used 300 hours.
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If


                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If

            Case ACComponent.K_CYCLES

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If

            ' As on engines, propellers have no RIN figures. A non-component item's usage comes
            ' out as minus its InstalledAtHours, and its units left as LifeOfPart plus
            ' InstalledAtHours.
            Case ACComponent.K_RIN

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If
            Case ACComponent.K_DATE
                Dim bOnConditionItem As Boolean = False

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then

                    If sDueDate <> K_ON_CONDITION_DATE And sDueDate <> K_ON_CONDITION_STR Then
                        bOnConditionItem = False
                        dtDueDate = CType(sDueDate, Date)
                    Else
                        bOnConditionItem = True
                        dtDueDate = Now()
                    End If

                Else
                    dtDueDate = Now()
                End If

                Dim nDaysToDue As Integer = 0
                UnitsRemaining = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                If UnitsRemaining <= nForecastDays And bOnConditionItem = False Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If

        End Select

        If aircraftItem.IsOnConditionItem = True Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If

        aircraftItem.UnitsRemaining = nUnitsRemaining
        aircraftItem.DaysRemaining = UnitsRemaining
        If nReturnStatus <> K_STATUS_NULL Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same shape as IsEngineItemDue, for the APU on tab 10. Landings tracking matches no case and
    ''' ends with DaysRemaining -777.
    ''' </summary>
    Private Function IsAPUItemDue(ByRef aircraftItem As ACComponent, _
                            ByVal nForecastDays As Integer, _
                             Optional ByVal bCheckPending As Boolean = False) As Boolean


        Dim dAvgTime As Double = 0
        Dim dInstalledAtTime As Double = 0
        Dim dTotalTime As Double = 0
        Dim dInstalledAtUnits As Double = 0 'Installed at value for units
        Dim dLifeOfPart As Double = 0
        Dim dLifeInDays As Double = 0
        Dim UnitsRemaining As Double = -777
        Dim sUnitsRemainingLabelTxt As String = ""
        Dim dtCurrentDate As New Date()
        Dim nDaysRemaining As Integer = 0
        Dim nReturnStatus As Integer = 0
        Dim dtDueDate As New Date
        Dim nUnitsRemaining As Integer = 0
        dtCurrentDate = Now()

        Select Case aircraftItem.TrackBy
            Case ACComponent.K_HOURS

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' GetTotalTime returns APUHours for tab 10. With 950 APU hours,
                    ' InstalledAtHours 700, a life of 300 and 2 hours per day, 50 hours remain,
                    ' which is 25 days.
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If


                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If

            Case ACComponent.K_CYCLES

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If

            ' RIN on the APU also reads a total of 0 and an average of 1.
            Case ACComponent.K_RIN

                dAvgTime = GetAverageTime(aircraftItem)

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    dInstalledAtUnits = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    dTotalTime = GetTotalTime(aircraftItem)
                    dInstalledAtTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    dInstalledAtUnits = dTotalTime - dInstalledAtTime
                End If

                dLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                UnitsRemaining = dLifeOfPart - dInstalledAtUnits
                nUnitsRemaining = CType(UnitsRemaining, Integer)
                sUnitsRemainingLabelTxt = CType(UnitsRemaining.ToString, Integer)
                If UnitsRemaining <= 0 Or dAvgTime = 0 Then
                    UnitsRemaining = 0
                Else
                    UnitsRemaining /= dAvgTime
                End If
                dtDueDate = Now()
                dtDueDate = dtDueDate.AddDays(UnitsRemaining)
                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                Dim nDaysToDue As Integer

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then
                    nDaysToDue = 0
                    If sDueDate <> K_ON_CONDITION_STR Then
                        dtDueDate = CType(sDueDate, Date)
                        nDaysToDue = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                        If nDaysToDue < UnitsRemaining Then
                            UnitsRemaining = nDaysToDue
                        End If
                    End If
                End If

                If UnitsRemaining <> K_DEFAULT_REMAINING And UnitsRemaining <= nForecastDays Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL

                End If
            Case ACComponent.K_DATE
                Dim bOnConditionItem As Boolean = False

                Dim sDueDate As String = ""

                If aircraftItem.ItemType = ACComponent.K_TYPE_COMPONENT Then
                    sDueDate = aircraftItem.DueDate
                Else
                    sDueDate = aircraftItem.ProjectedDate
                End If

                If Util.IsDate(sDueDate) Or sDueDate = K_ON_CONDITION_STR Then

                    If sDueDate <> K_ON_CONDITION_DATE And sDueDate <> K_ON_CONDITION_STR Then
                        bOnConditionItem = False
                        dtDueDate = CType(sDueDate, Date)
                    Else
                        bOnConditionItem = True
                        dtDueDate = Now()
                    End If

                Else
                    dtDueDate = Now()
                End If

                Dim nDaysToDue As Integer = 0
                UnitsRemaining = DateDiff(DateInterval.Day, dtCurrentDate, dtDueDate)

                If UnitsRemaining <= nForecastDays And bOnConditionItem = False Then
                    'Due now
                    nReturnStatus = K_STATUS_DUE
                    aircraftItem.DueStatus = K_STATUS_DUE
                    aircraftItem.DaysRemaining = UnitsRemaining
                Else
                    nReturnStatus = K_STATUS_NULL
                    aircraftItem.DueStatus = K_STATUS_NULL
                End If

        End Select

        If aircraftItem.IsOnConditionItem = True Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If

        aircraftItem.UnitsRemaining = nUnitsRemaining
        aircraftItem.DaysRemaining = UnitsRemaining
        If nReturnStatus <> K_STATUS_NULL Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Average usage per day for the item's tab and TrackBy, read from
    ''' CustomRpt.m_SelectedAircraft. Only the airframe tab has RIN and landings averages. The other
    ''' tabs have hours and cycles only.
    ''' </summary>
    Private Function GetAverageTime(ByVal aircraftItem As ACComponent) As Double

        Dim dAvgTime As Double = 0

        ' The tab decides whose averages are read, so an item filed under the wrong tab is
        ' projected at that tab's rate.
        Select Case aircraftItem.TabNumber

            Case 1

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.AirframeAvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.AirframeAvgCycles
                    Case ACComponent.K_RIN
                        dAvgTime = CustomRpt.m_SelectedAircraft.AirframeAvgRIN
                    ' Date tracking has no rate; the 0 left here becomes 1 at the end.
                    Case ACComponent.K_DATE

                    Case ACComponent.K_LANDINGS
                        dAvgTime = CustomRpt.m_SelectedAircraft.AirframeAvgLandings
                End Select


            ' Tabs 2 to 5 read the engine averages in order: tab 2 is engine 1 and tab 5 is engine
            ' 4.
            Case 2

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng1AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng1AvgCycles
                End Select

            Case 3

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng2AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng2AvgCycles
                End Select

            Case 4

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng3AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng3AvgCycles
                End Select

            Case 5

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng4AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Eng4AvgCycles
                End Select

            ' Tabs 6 to 9 read the averages of propellers 1 to 4.
            Case 6

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop1AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop1AvgCycles
                End Select

            Case 7

                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop2AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop2AvgCycles
                End Select
            Case 8
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop3AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop3AvgCycles
                End Select
            Case 9
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop4AvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.Prop4AvgCycles
                End Select
            Case 10
                Select Case aircraftItem.TrackBy
                    ' Date and landings are listed but assign nothing, so they end with the
                    ' fallback of 1.
                    Case ACComponent.K_DATE

                    Case ACComponent.K_LANDINGS

                    Case ACComponent.K_HOURS
                        dAvgTime = CustomRpt.m_SelectedAircraft.APUAvgHours
                    Case ACComponent.K_CYCLES
                        dAvgTime = CustomRpt.m_SelectedAircraft.APUAvgCycles
                End Select
        End Select

        ' A missing average becomes 1, so this function never returns 0. When no average is
        ' recorded, the due checks divide by 1 and the remaining units count directly as days: 40
        ' hours left with no average gives 40 days.
        If dAvgTime = 0 Then dAvgTime = 1

        Return dAvgTime

    End Function

    ''' <summary>
    ''' Current total usage for the item's tab and TrackBy, read from CustomRpt.m_SelectedAircraft.
    ''' Unmapped combinations return 0, and there is no fallback value here as there is in
    ''' GetAverageTime.
    ''' </summary>
    Private Function GetTotalTime(ByVal aircraftItem As ACComponent) As Double

        Dim dTotalTime As Double = 0

        ' Uses the same tab-to-assembly mapping as GetAverageTime and SetTotalAndAvgTimes, so a
        ' change to the mapping must be made in all three.
        Select Case aircraftItem.TabNumber
            Case 1
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.AirframeHours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.AirframeCycles
                    Case ACComponent.K_RIN
                        dTotalTime = CustomRpt.m_SelectedAircraft.AirframeRIN
                    ' Date tracking returns 0 here, but no K_DATE branch in the due helpers calls
                    ' this function.
                    Case ACComponent.K_DATE

                    Case ACComponent.K_LANDINGS
                        dTotalTime = CustomRpt.m_SelectedAircraft.AirframeLandings
                End Select
            Case 2
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng1Hours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng1Cycles
                End Select
            Case 3
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng2Hours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng2Cycles
                End Select

            Case 4
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng3Hours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng3Cycles
                End Select
            Case 5
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng4Hours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Eng4Cycles
                End Select
            Case 6
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop1Hours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop1Cycles
                End Select
            Case 7
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop2Hours
                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop2Cycles
                End Select
            Case 8
                Select Case aircraftItem.TrackBy
                    ' Written without the ACComponent prefix; inside the class both forms name the
                    ' same constants.
                    Case K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop3Hours

                    Case K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop3Cycles

                End Select
            Case 9
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop4Hours

                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.Prop4Cycles

                End Select
            Case 10
                Select Case aircraftItem.TrackBy
                    Case ACComponent.K_DATE

                    Case ACComponent.K_LANDINGS

                    Case ACComponent.K_HOURS
                        dTotalTime = CustomRpt.m_SelectedAircraft.APUHours

                    Case ACComponent.K_CYCLES
                        dTotalTime = CustomRpt.m_SelectedAircraft.APUCycles

                End Select
        End Select

        ' For RIN and landings on tabs 2 to 10 the result is 0, so the helpers' usage for a
        ' non-component item becomes the negative of InstalledAtHours.
        Return dTotalTime

    End Function

End Class
