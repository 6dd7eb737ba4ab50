''' <summary>
''' Holds header text for reports. Every field is public and starts empty, so an unset value prints
''' as a blank rather than Nothing.
''' </summary>
Public Class PageHeader

    Public m_sManufacturer As String = ""
    Public m_sModel As String = ""
    Public m_sAvgHoursDay As String = "" ' as a string for reports only
    Public m_sAvgCyclesDay As String = "" ' as a string for reports only
    Public m_sAvgRINDay As String = "" ' as a string for reports only
    Public m_sTotalHours As String = "" ' as a string for reports only
    Public m_sTotalCycles As String = "" ' as a string for reports only
    Public m_sTotalRIN As String = "" ' as a string for reports only
    Public m_sSerialNo As String = ""
    Public m_sPos As String = ""
    Public m_sHourMeter As String = ""

End Class
