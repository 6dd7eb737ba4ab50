''' <summary>
''' The main form's constants and codes. Track-by codes are those Components.TrackBy holds, due
''' states those DueStatus holds; a component is the one item type that carries accumulated usage.
''' </summary>
Partial Public Class ZalvoNia

    Public Const K_CONN_BASE_STR As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public Const K_NEED_PERMISSION As String = "Administrator permission is needed for this"
    ''' <summary>
    ''' The registration program, in the application's own folder.
    ''' </summary>
    Public Const K_REGISTRATION_APP As String = "ZalvoNiaTool.exe"

    Private Const NORMAL_ITEM As Integer = ACComponent._StatusDefaults.NotDue
    Private Const ITEM_TOBEDONE As Integer = ACComponent._StatusDefaults.Due
    Private Const ITEM_OVERDUE As Integer = ACComponent._StatusDefaults.Overdue
    Private Const ITEM_PARTS_MGR As Integer = _ItemType.Component

    Private Const TRACKBY_TIME As Integer = ACComponent._TrackBy.Hours
    Private Const TRACKBY_CYCLES As Integer = ACComponent._TrackBy.Cycles
    Private Const TRACKBY_RIN As Integer = ACComponent._TrackBy.RIN
    Private Const TRACKBY_DATE As Integer = ACComponent._TrackBy.CalDate
    Private Const TRACKBY_LANDINGS As Integer = ACComponent._TrackBy.Landings

    ''' <summary>
    ''' Sub-item columns of the detail lists: 1 the flight-status mark, 2 the on-condition mark.
    ''' </summary>
    Private Const COL_FSI As Integer = 1
    Private Const COL_PROG_MODE As Integer = 2
    Private Const IMAGE_INDEX_HIGHLIGHT_CLOCK As Integer = K_STATUS_IMAGE.hilight

    Public Enum eDUE_STATUS As Integer
        NOTDUE = ACComponent._StatusDefaults.NotDue
        DUE = ACComponent._StatusDefaults.Overdue
    End Enum

    Public Enum eITEMTYPE As Integer
        DueListItem = _ItemType.Component
    End Enum

    Public Enum eTRACK_BY As Integer
        HRS = ACComponent._TrackBy.Hours
        CYCLES = ACComponent._TrackBy.Cycles
        RIN = ACComponent._TrackBy.RIN
        DATE_DETERMINISTIC = ACComponent._TrackBy.CalDate
        LDGS = ACComponent._TrackBy.Landings
    End Enum

    Public Enum _DueStatus As Integer
        duPending = ACComponent._StatusDefaults.Due
        duOverdue = ACComponent._StatusDefaults.Overdue
    End Enum

    ''' <summary>
    ''' rmDays is the forecast window of the overdue test, one day as in the other lists.
    ''' </summary>
    Public Enum _RemainingCriteria As Integer
        rmDays = 1
    End Enum

    Public Enum _TrackBy As Integer
        trbyHours = 0
        trbyCycles = 1
        trbyConsumables = 2
        trbyUnused = 3
    End Enum

    Private FormSettings As FormSettingStore

    Public Declare Ansi Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Long) As Long

End Class
