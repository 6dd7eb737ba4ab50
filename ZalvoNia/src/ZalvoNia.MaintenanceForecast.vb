' Decides whether an aircraft component or due-list item falls due within a forecast window of
' days, and records the outcome on the item itself. IsItemDue routes by the item's tab number to
' an airframe, engine, propeller or APU routine, and each of the three routines here picks a
' branch by the item's tracking mode. Usage branches turn remaining life into days using the
' average daily rate from GetAverageTime, then let a stored date override that figure when the
' date comes sooner. The date branch counts days straight to the stored date. Each routine writes
' DueStatus when a branch matches, and always writes DaysRemaining and UnitsRemaining, so callers
' read the details from the item and use the return value only as a due flag.
Imports System.Data.OleDb
Imports ZalvoNia.AppGlobals
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports ZalvoNia.MWSDB
Imports DevExpress.XtraEditors
Imports ZalvoNia.AircraftInspProxy
Imports ZalvoNia.ACComponents2
Imports ZalvoNia.CommonDB
Imports ZalvoNia.MWSCommon
Imports LicenseApps
Imports gListviewControl
Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

#Region "Member Declarations"
    ''' <summary>
    ''' Compared as text against the stored date in the date-driven branches, so only a stored value
    ''' spelled exactly like this is treated as on-condition; the same date written another way is
    ''' parsed as an ordinary date.
    ''' </summary>
    Public Const K_ON_CONDITION_DATE As String = "01/01/2038"
    ''' <summary>
    ''' Accepted in place of a date in DueDate or ProjectedDate. Usage branches skip the date
    ''' override when they see it, and the date branch marks the item not due. Items flagged
    ''' IsOnConditionItem get this text written back into ProjectedDate.
    ''' </summary>
    Public Const K_ON_CONDITION_STR As String = "On Condition"
#End Region

#Region "Maintenance Forecast"
    ''' <summary>
    ''' Determines whether an item is due for maintenance
    ''' </summary>
    ''' <param name="aircraftItem">[ByRef] Reference to ACComponent object</param>
    ''' <param name="nForecastDays">Projected date 'number of days from today's date'</param>
    ''' <returns>Non-zero when the item is due, otherwise 0</returns>
    Public Function IsItemDue(ByRef aircraftItem As ACComponent, ByVal nForecastDays As Integer, Optional ByVal bCheckPending As Boolean = False) As Integer
        ' The airframe, engine and propeller routines return Boolean, so their internal due value
        ' of 2 arrives here as True and is stored as -1, while not-due arrives as 0. Callers
        ' should therefore test for non-zero rather than a particular value.
        Dim nDueState As Integer
        nDueState = 0
        ' Tab numbers outside 1 to 10 match no case, return 0 and leave the item untouched.
        Select Case aircraftItem.TabNumber
            Case 1 'Airframe
                nDueState = IsAirframeItemDue(aircraftItem, nForecastDays, bCheckPending)
            Case 2, 3, 4, 5 'Engine
                nDueState = IsEngineItemDue(aircraftItem, nForecastDays, bCheckPending)
            Case 6, 7, 8, 9 'Propeller
                nDueState = IsPropItemDue(aircraftItem, nForecastDays, bCheckPending)
            Case 10 ' APU
                nDueState = IsAPUItemDue(aircraftItem, nForecastDays, bCheckPending)
        End Select
        Return nDueState
    End Function

    ''' <summary>
    ''' Airframe version. For items that are not due-list items, usage totals come from the airframe
    ''' counters of m_SelectedAircraft, so that aircraft must be set before the call. The result is
    ''' True when the item is due within nForecastDays.
    ''' </summary>
    Private Function IsAirframeItemDue(ByRef aircraftItem As ACComponent, ByVal nForecastDays As Integer, Optional ByVal bCheckPending As Boolean = False) As Boolean
        Dim bRet As Integer = 0, nUnitsPerDay As Double = 0, nComponentTimer As Double = 0, nACTotalTime As Double = 0, nInstallTime As Double = 0
        ' nResult starts at -777. A tracking mode with no matching branch keeps that value, and it
        ' is then written to DaysRemaining at the end.
        Dim nLifeOfPart As Double = 0, nResult As Double = -777, sMsg As String = "", nPartID As Integer
        ' pDueDate captures the current time once, and every day count in this routine is measured
        ' from it.
        Dim pDueDate As DateTime = Now(), pProjectedDate As DateTime, nProjDays As Integer = 0, nUnitsRemaining As Double = 0
        Select Case aircraftItem.TrackBy
            Case eTRACK_BY.HRS
                ' Average units used per day. Zero means no usage rate is known.
                nUnitsPerDay = GetAverageTime(aircraftItem)
                ' Due-list items carry their own accumulated usage. Other components derive it as
                ' the aircraft's current airframe hours minus the hours at installation.
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    nACTotalTime = m_SelectedAircraft.AirframeHours
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                ' Example: life 1000, airframe hours 5200 and installation at 4500 give a timer of
                ' 700 and 300 hours left. At 2.5 hours per day that becomes 120 days.
                nResult = nLifeOfPart - nComponentTimer
                ' Raw units left, kept before the conversion to days. This is the value stored in
                ' UnitsRemaining, and it is negative once the life is exceeded.
                nUnitsRemaining = nResult
                sMsg = CInt(nResult).ToString
                ' Exhausted life and an unknown rate both collapse to 0 days, which counts as due
                ' for any forecast window of zero or more days.
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                ' Due-list items are checked against their DueDate, and other components against
                ' their ProjectedDate.
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If

                ' A parseable stored date caps the usage estimate. Continuing the example, a date
                ' 90 days away replaces the 120 days derived from usage.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If ((dd = K_ON_CONDITION_STR)) Then
                    Else
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        ' Only a nearer date replaces the usage figure. A date already passed
                        ' gives a negative count, which then marks the item due.
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                ' Items inside the window are marked DUE. DaysRemaining is set again after the
                ' Select, so items that are not due also receive their day count.
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' Same calculation as for hours but against airframe cycles. The install offset is
            ' still read from InstalledAtHours.
            Case eTRACK_BY.CYCLES
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' Total airframe cycles of the selected aircraft are the running counter here.
                    nACTotalTime = m_SelectedAircraft.AirframeCycles
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' This mode tests only IsDate. The on-condition text is not a date, so it skips the
            ' date override just as the other modes do explicitly.
            Case eTRACK_BY.RIN
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' Airframe RIN total of the selected aircraft, minus the install offset below.
                    nACTotalTime = m_SelectedAircraft.AirframeRIN
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                If IsDate(dd) Then
                    bRet = 0
                    pProjectedDate = CDate(dd)
                    nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                    If CDbl(nProjDays) < nResult Then
                        nResult = nProjDays
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' Date-only tracking involves no usage rate, so UnitsRemaining ends as 0 for these
            ' items.
            Case eTRACK_BY.DATE_DETERMINISTIC
                Dim bOnCondition As Boolean = False
                Dim dd As String = ""
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If

                ' A stored value that is neither a date nor the marker falls to the Else branch.
                ' It uses the current time, yields 0 days and is therefore reported due.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    ' Either marker, the text or the exact date string, makes the item
                    ' on-condition. Its projected date becomes now and it is never marked due.
                    If ((dd <> K_ON_CONDITION_DATE) And (dd <> K_ON_CONDITION_STR)) Then
                        bOnCondition = False
                        pProjectedDate = CDate(dd) 'get the pProject fromt the table
                    Else
                        bOnCondition = True
                        pProjectedDate = Now
                    End If
                Else
                    pProjectedDate = Now
                End If

                bRet = 0
                ' Whole days from now to the stored date. For example, a date 10 days out with a
                ' 30-day window is due with DaysRemaining 10.
                nResult = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                If nResult <= nForecastDays And Not bOnCondition Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' The landings mode exists only in the airframe routine. The engine and propeller
            ' routines have no such branch.
            Case eTRACK_BY.LDGS
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' Total airframe landings of the selected aircraft serve as the usage counter
                    ' for landing-tracked items.
                    nACTotalTime = m_SelectedAircraft.AirframeLandings
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
        End Select

        ' Runs after whichever branch matched, so an on-condition item shows the marker in
        ' ProjectedDate even when a usage branch handled it.
        If aircraftItem.IsOnConditionItem Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If
        ' Written for every outcome, including not-due items and unmatched modes, and overwrites
        ' whatever the item held before.
        aircraftItem.UnitsRemaining = nUnitsRemaining
        aircraftItem.DaysRemaining = nResult
        Return bRet
    End Function

    ''' <summary>
    ''' Engine version of the airframe logic. Usage totals come from GetTotalTime(aircraftItem)
    ''' rather than the selected aircraft's counters. With no landings branch, a landings-tracked
    ''' engine item keeps its previous DueStatus and gets DaysRemaining -777.
    ''' </summary>
    Private Function IsEngineItemDue(ByRef aircraftItem As ACComponent, ByVal nForecastDays As Integer, Optional ByVal bCheckPending As Boolean = False) As Boolean
        Dim bRet As Integer = 0, nUnitsPerDay As Double = 0, nComponentTimer As Double = 0, nACTotalTime As Double = 0, nInstallTime As Double = 0
        Dim nLifeOfPart As Double = 0, nResult As Double = -777, sMsg As String = "", nPartID As Integer
        Dim pDueDate As DateTime = Now(), pProjectedDate As DateTime, nProjDays As Integer = 0, nUnitsRemaining As Double = 0
        Select Case aircraftItem.TrackBy
            Case eTRACK_BY.HRS
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' The hours, cycles and RIN branches all make this same call, so those three
                    ' modes differ here only in what GetTotalTime returns for the item.
                    nACTotalTime = GetTotalTime(aircraftItem)
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                ' Example: life 3600, total 3500 and installation at 0 leave 100 units. At 4 per
                ' day that gives 25 days, which is due for a 30-day window.
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                ' The marker is tested explicitly, so only a real date can lower the usage-derived
                ' day count.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then

                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                ' Comparison is inclusive: with a 25-day result, a window of exactly 25 days still
                ' marks the item due.
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            Case eTRACK_BY.CYCLES
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' Cycles use the same total and install offset fields as hours in this
                    ' routine.
                    nACTotalTime = GetTotalTime(aircraftItem)
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                ' The stored date overrides only when it is nearer than the usage estimate, as in
                ' the hours branch.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            Case eTRACK_BY.RIN
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' RIN-tracked engine items also take their running total from GetTotalTime.
                    nACTotalTime = GetTotalTime(aircraftItem)
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                ' Unlike the airframe RIN branch, the marker is checked explicitly here, but the
                ' outcome is the same.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' Date-only branch, identical to the airframe one. A marker means never due, and an
            ' unparseable value means due today.
            Case eTRACK_BY.DATE_DETERMINISTIC
                Dim bOnCondition As Boolean = False
                Dim dd As String = ""
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If

                ' Both the marker text and the exact on-condition date string divert to the
                ' not-due path below.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    If ((dd <> K_ON_CONDITION_DATE) And (dd <> K_ON_CONDITION_STR)) Then
                        bOnCondition = False
                        pProjectedDate = CDate(dd)
                    Else
                        bOnCondition = True
                        pProjectedDate = Now
                    End If
                Else
                    pProjectedDate = Now
                End If
                bRet = 0
                ' Example: a stored date 5 days in the past gives -5, which is within any window
                ' and so due.
                nResult = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                If nResult <= nForecastDays And Not bOnCondition Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
        End Select

        ' The marker overwrites ProjectedDate after the calculation. A later call therefore sees
        ' the marker instead of a date and skips the date override.
        If aircraftItem.IsOnConditionItem Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If
        ' UnitsRemaining is 0 for the date-only branch, because nUnitsRemaining is never assigned
        ' there.
        aircraftItem.UnitsRemaining = nUnitsRemaining
        aircraftItem.DaysRemaining = nResult
        Return bRet
    End Function

    ''' <summary>
    ''' Propeller version, the same as the engine routine. Totals come from GetTotalTime, and there
    ''' is no landings branch.
    ''' </summary>
    Private Function IsPropItemDue(ByRef aircraftItem As ACComponent, ByVal nForecastDays As Integer, Optional ByVal bCheckPending As Boolean = False) As Boolean
        Dim bRet As Integer = 0, nUnitsPerDay As Double = 0, nComponentTimer As Double = 0, nACTotalTime As Double = 0, nInstallTime As Double = 0
        Dim nLifeOfPart As Double = 0, nResult As Double = -777, sMsg As String = "", nPartID As Integer
        Dim pDueDate As DateTime = Now(), pProjectedDate As DateTime, nProjDays As Integer = 0, nUnitsRemaining As Double = 0
        Select Case aircraftItem.TrackBy
            Case eTRACK_BY.HRS
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' Running total for this propeller item, from which the hours at installation
                    ' are subtracted.
                    nACTotalTime = GetTotalTime(aircraftItem)
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    ' Example: 45 hours left at 1.5 hours per day gives 30 days, which is due for
                    ' a 30-day window because the comparison is inclusive.
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        ' A stored date 10 days out would lower that 30 to 10, whereas one 40 days
                        ' out leaves 30 unchanged.
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' Cycles branch, computed exactly as the hours branch above.
            Case eTRACK_BY.CYCLES
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    nACTotalTime = GetTotalTime(aircraftItem)
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                ' Only a parseable date takes part in the override, and the marker text leaves the
                ' usage figure alone.
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            Case eTRACK_BY.RIN
                nUnitsPerDay = GetAverageTime(aircraftItem)
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    nComponentTimer = NullSafeDouble(aircraftItem.AccumUsage, 0)
                Else
                    ' Same total source as hours and cycles for RIN-tracked propeller items.
                    nACTotalTime = GetTotalTime(aircraftItem)
                    nInstallTime = NullSafeDouble(aircraftItem.InstalledAtHours, 0)
                    nComponentTimer = nACTotalTime - nInstallTime
                End If
                nLifeOfPart = NullSafeDouble(aircraftItem.LifeOfPart, 0)
                nResult = nLifeOfPart - nComponentTimer
                nUnitsRemaining = nResult
                sMsg = CInt(nResult.ToString)
                If nResult <= 0 Or nUnitsPerDay = 0 Then
                    nResult = 0
                Else
                    nResult = nResult / nUnitsPerDay
                End If
                pProjectedDate = Date.Now
                pProjectedDate = pProjectedDate.AddDays(nResult)
                Dim dd As String
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If
                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    bRet = 0
                    If dd <> K_ON_CONDITION_STR Then
                        pProjectedDate = CDate(dd)
                        nProjDays = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                        If CDbl(nProjDays) < nResult Then
                            nResult = nProjDays
                        End If
                    End If
                End If
                If nResult <> -777 And nResult <= nForecastDays Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
            ' Date-only branch. DaysRemaining is the whole-day gap to the stored date, or 0 when
            ' the value cannot be parsed.
            Case eTRACK_BY.DATE_DETERMINISTIC
                Dim bOnCondition As Boolean = False
                Dim dd As String = ""
                If aircraftItem.ItemType = eITEMTYPE.DueListItem Then
                    dd = aircraftItem.DueDate
                Else
                    dd = aircraftItem.ProjectedDate
                End If

                If IsDate(dd) Or dd = K_ON_CONDITION_STR Then
                    If ((dd <> K_ON_CONDITION_DATE) And (dd <> K_ON_CONDITION_STR)) Then
                        bOnCondition = False
                        pProjectedDate = CDate(dd)
                    Else
                        bOnCondition = True
                        pProjectedDate = Now
                    End If
                Else
                    pProjectedDate = Now
                End If
                bRet = 0
                ' The count is measured from pDueDate, taken once at entry, so all items evaluated
                ' in one call share that reference moment.
                nResult = DateDiff(DateInterval.Day, pDueDate, pProjectedDate)
                If nResult <= nForecastDays And Not bOnCondition Then
                    bRet = 2
                    aircraftItem.DueStatus = eDUE_STATUS.DUE
                    aircraftItem.DaysRemaining = nResult
                Else
                    bRet = 0
                    aircraftItem.DueStatus = eDUE_STATUS.NOTDUE
                End If
        End Select

        ' Applied regardless of tracking mode, including modes this routine does not handle.
        If aircraftItem.IsOnConditionItem Then
            aircraftItem.ProjectedDate = K_ON_CONDITION_STR
        End If
        aircraftItem.UnitsRemaining = nUnitsRemaining
        ' Overwrites the value set inside the branch with the same figure, and writes -777 when no
        ' branch matched.
        aircraftItem.DaysRemaining = nResult
        Return bRet
    End Function

#End Region

End Class
