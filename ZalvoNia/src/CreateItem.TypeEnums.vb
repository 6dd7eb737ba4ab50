Partial Public Class CreateItem

    ''' <summary>
    ''' The TrackBy codes (ACComponent._TrackBy) under the names SetInitialValues uses.
    ''' </summary>
    Public Enum TrackType As Integer
        K_TRACK_HOURS = ACComponent._TrackBy.Hours
        K_TRACK_CYCLES = ACComponent._TrackBy.Cycles
        K_TRACK_RIN = ACComponent._TrackBy.RIN
        K_TRACK_DATE_ONLY = ACComponent._TrackBy.DateOnly
        K_TRACK_LANDINGS = ACComponent._TrackBy.Landings
    End Enum

    ''' <summary>
    ''' The ItemType codes as SetInitialValues groups them: COMPONENT fills the component editors,
    ''' the other four (the AD, service info, inspection and publication codes) the item editors.
    ''' </summary>
    Public Enum ItemType As Integer
        COMPONENT = _ItemType.Component
        ASSY = _ItemType.AD
        PSU = _ItemType.ServiceInfo
        LLP = _ItemType.Inspection
        APU_ITEM = _ItemType.Publication
    End Enum

End Class
