''' <summary>
''' The main form's constants and codes. Track-by codes are those Components.TrackBy holds (0
''' hours, 1 cycles, 2 RIN, 3 date, 4 landings); due states those DueStatus holds (0 not due, 1
''' pending, 2 overdue); item type 2 is a component, the one type that carries accumulated usage.
''' </summary>
Partial Public Class ZalvoNia

    Public Const K_CONN_BASE_STR As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public Const K_NEED_PERMISSION As String = "Administrator permission is needed for this"
    ''' <summary>
    ''' The registration program, in the application's own folder.
    ''' </summary>
    Public Const K_REGISTRATION_APP As String = "ZalvoNiaTool.exe"

    Private Const NORMAL_ITEM As Integer = 0
    Private Const ITEM_TOBEDONE As Integer = 1
    Private Const ITEM_OVERDUE As Integer = 2
    Private Const ITEM_PARTS_MGR As Integer = _ItemType.Component

    Private Const TRACKBY_TIME As Integer = 0
    Private Const TRACKBY_CYCLES As Integer = 1
    Private Const TRACKBY_RIN As Integer = 2
    Private Const TRACKBY_DATE As Integer = 3
    Private Const TRACKBY_LANDINGS As Integer = 4

    ''' <summary>
    ''' Sub-item columns of the detail lists: 1 the flight-status mark, 2 the on-condition mark.
    ''' </summary>
    Private Const COL_FSI As Integer = 1
    Private Const COL_PROG_MODE As Integer = 2
    ''' <summary>
    ''' ItemStatusImageList's userhighlight.png.
    ''' </summary>
    Private Const IMAGE_INDEX_HIGHLIGHT_CLOCK As Integer = 1

    Public Enum eDUE_STATUS As Integer
        NOTDUE = 0
        DUE = 2
    End Enum

    Public Enum eITEMTYPE As Integer
        DueListItem = _ItemType.Component
    End Enum

    Public Enum eTRACK_BY As Integer
        HRS = 0
        CYCLES = 1
        RIN = 2
        DATE_DETERMINISTIC = 3
        LDGS = 4
    End Enum

    Public Enum _DueStatus As Integer
        duPending = 1
        duOverdue = 2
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
