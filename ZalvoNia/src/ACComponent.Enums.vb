''' <summary>
''' ItemType codes, stored in Components.ItemType (see ItemTypeStrVal).
''' </summary>
Public Enum _ItemType As Integer
    AD = 0
    ServiceInfo = 1
    Component = 2
    Inspection = 3
    Publication = 4
End Enum

Partial Public Class ACComponent

    ''' <summary>
    ''' The sort order of the last report load (K_SORT_ORDER_ASCENDING or _DESCENDING), which the
    ''' comparers read.
    ''' </summary>
    Public Shared m_nSortOrder As Integer

    Public Enum eSortOrder
        eDesc = K_SORT_ORDER_DESCENDING
    End Enum

    ''' <summary>
    ''' TrackBy codes, stored in Components.TrackBy. CalDate and DateOnly are the same date code.
    ''' </summary>
    Public Enum _TrackBy As Integer
        Hours = 0
        Cycles = 1
        RIN = 2
        CalDate = 3
        DateOnly = 3
        Landings = 4
    End Enum

    ''' <summary>
    ''' The TrackBy codes of engines, props and the APU, which have hours and cycles only.
    ''' </summary>
    Public Enum eTrackBy As Integer
        TRACK_BY_HOURS = _TrackBy.Hours
        TRACK_BY_CYCLES = _TrackBy.Cycles
        TRACK_BY_ON_CONDITION = 2
        TRACK_BY_ALWAYS_DUE = 3
    End Enum

    ''' <summary>
    ''' The TrackBy codes under the names CompareTracking ranks them by, as in CustomRpt1.
    ''' </summary>
    Public Enum eTracking As Integer
        eTrackBy_COMP_HOURS = _TrackBy.Hours
        eTrackBy_COMP_CYCLES = _TrackBy.Cycles
        eTrackBy_AC_OTHER = _TrackBy.RIN
        eTrackBy_COMP_FIXED = _TrackBy.CalDate
        eTrackBy_ENGINE_FIXED = _TrackBy.Landings
    End Enum

    ''' <summary>
    ''' The Report Builder's sort-by codes (Defs.K_SORTBY_*). DueDT sorts by projected date and
    ''' ProjectedDT by days remaining.
    ''' </summary>
    Public Enum _ReportColumns As Integer
        Description = K_SORTBY_DESCRIPTION
        ItemType = K_SORTBY_TYPE
        ATA = K_SORTBY_ATA
        PartNum = K_SORTBY_PARTNUM
        SerialNum = K_SORTBY_SERIALNUM
        TrackBy = K_SORTBY_TRACKEDBY
        DueDT = K_SORTBY_PROJECTEDDATE
        ProjectedDT = K_SORTBY_DAYSREMAINING
        Location = K_SORTBY_LOCATION
        Notes = K_SORTBY_COMMENTS
        ItemIndex = K_SORTBY_LINENUM
    End Enum

    ''' <summary>
    ''' DueStatus codes: Due is pending, Overdue is due.
    ''' </summary>
    Public Enum _StatusDefaults As Integer
        NotDue = 0
        Due = 1
        Overdue = 2
    End Enum

    ''' <summary>
    ''' Tab numbers (Components.TabNumber).
    ''' </summary>
    Public Enum _Tabs As Integer
        Airframe = 1
        Engine1 = 2
        Engine2 = 3
        Engine3 = 4
        Engine4 = 5
        Prop1 = 6
        Prop2 = 7
        Prop3 = 8
        Prop4 = 9
        APU = 10
    End Enum

End Class
