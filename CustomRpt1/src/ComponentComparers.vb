''' <summary>
''' Supplies IComparer classes that order ACComponent items by a single field each, for use by a
''' sort such as ArrayList.Sort. Each Compare casts both items to ACComponent and computes an
''' ascending result for its field. It then reads the shared ACComponent.m_nSortOrder, and when that
''' is eDesc it swaps -1 and 1 to reverse the order. The setting is shared and is read during every
''' comparison, so it must be set before a sort starts and left unchanged until the sort ends. It
''' applies to whichever comparer is used.
''' </summary>
Public Class CompareDesc : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        ' CType throws InvalidCastException for an item that is not an ACComponent. A Nothing item
        ' casts to Nothing, and the property read that follows then throws NullReferenceException.
        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        ' String.Compare is culture-sensitive. A Nothing Desc sorts before any string, and two
        ' Nothing values compare equal.
        cmpDesc = String.Compare(Desc1.Desc, Desc2.Desc)
        ' Only the exact values -1 and 1 are swapped. A 0 stays 0, so items that are equal
        ' ascending stay equal descending.
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc
    End Function 'Compare
End Class

Public Class CompareATA : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        ' ATA codes are compared as text, not as numbers, so "10" sorts before "9".
        cmpDesc = String.Compare(Desc1.ATA, Desc2.ATA)
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc
    End Function 'Compare
End Class

Public Class ComparePartNum : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
      itemDescB As Object) As Integer _
      Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        ' Part numbers are compared character by character with no padding, so their lengths do
        ' not line up numeric parts.
        cmpDesc = String.Compare(Desc1.AssyPartNum, Desc2.AssyPartNum)
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc

    End Function 'Compare
End Class

Public Class CompareSerialNum : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        cmpDesc = String.Compare(Desc1.SerialNum, Desc2.SerialNum)
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc

    End Function 'Compare
End Class

''' <summary>
''' Compares the ProjectedDate values as dates when both convert. A value that converts sorts before
''' one that does not, and two values that do not convert are compared as text.
''' </summary>
Public Class CompareProjectedDate : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        ' Starts at 0 so that if every comparison attempt below throws, the two items count as
        ' equal.
        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        Try
            ' IsDate and CDate parse with the current culture, so the same ProjectedDate text can
            ' convert on one machine and not on another.
            If IsDate(Desc1.ProjectedDate) AndAlso IsDate(Desc2.ProjectedDate) Then
                cmpDesc = Date.Compare(CDate(Desc1.ProjectedDate), CDate(Desc2.ProjectedDate))
            ElseIf IsDate(Desc1.ProjectedDate) Then
                cmpDesc = -1
            ElseIf IsDate(Desc2.ProjectedDate) Then
                cmpDesc = 1
            Else
                ' When neither value converts, the raw text decides. For example, "N/A" sorts
                ' before "TBD".
                cmpDesc = String.Compare(Desc1.ProjectedDate, Desc2.ProjectedDate)
            End If
        Catch ex As Exception
            ' If the comparison above throws, the two items are ordered by their raw text
            ' instead. In that case "10/01" sorts before "9/30".
            Try
                cmpDesc = String.Compare(Desc1.ProjectedDate, Desc2.ProjectedDate)
            Catch
            End Try
        End Try

        ' For example, if A holds a valid date and B holds "TBD", the branch above gives -1. Here
        ' that becomes 1, so in descending order the "TBD" row comes first.
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc

    End Function 'Compare
End Class


Public Class CompareDaysRemaining : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        ' An exception inside this block is raised before any assignment, so cmpDesc is still 0
        ' when the Catch runs.
        Try

            ' DaysRemaining is compared by value, so 5 sorts before 30 ascending. If none of the
            ' three tests holds, cmpDesc keeps its starting 0.
            If Desc1.DaysRemaining > Desc2.DaysRemaining Then

                cmpDesc = 1

            ElseIf Desc1.DaysRemaining < Desc2.DaysRemaining Then

                cmpDesc = -1

            ElseIf Desc1.DaysRemaining = Desc2.DaysRemaining Then

                cmpDesc = 0
            End If


        Catch ex As Exception
            ' The fallback orders by ProjectedDate text rather than by days. If this also throws,
            ' the items stay equal at 0.
            Try
                cmpDesc = String.Compare(Desc1.ProjectedDate, Desc2.ProjectedDate)
            Catch
            End Try
        End Try


        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc

    End Function 'Compare
End Class

Public Class CompareTracking : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent
        Dim strTrackClass As String = ""
        Dim strTrackClassOther As String = ""

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)

        ' Each TrackBy value maps to a letter so that String.Compare gives a fixed rank: AC_OTHER,
        ' COMP_CYCLES, COMP_HOURS, COMP_FIXED, ENGINE_FIXED. COMP_HOURS gets "C" and COMP_FIXED
        ' gets "D", so hours rank ahead of fixed.
        If Desc1.TrackBy = ACComponent.eTracking.eTrackBy_AC_OTHER Then
            strTrackClass = "A"
        ElseIf Desc1.TrackBy = ACComponent.eTracking.eTrackBy_COMP_CYCLES Then
            strTrackClass = "B"
        ElseIf Desc1.TrackBy = ACComponent.eTracking.eTrackBy_COMP_FIXED Then
            strTrackClass = "D"
        ElseIf Desc1.TrackBy = ACComponent.eTracking.eTrackBy_COMP_HOURS Then
            strTrackClass = "C"
        ElseIf Desc1.TrackBy = ACComponent.eTracking.eTrackBy_ENGINE_FIXED Then
            strTrackClass = "E"
        Else
            ' Any TrackBy value not listed maps to "". The empty string compares before every
            ' letter, so such items sort first ascending and last descending.
            strTrackClass = ""
        End If

        ' This must use the same letter table as Desc1 above, or the two sides would be ranked
        ' differently.
        If Desc2.TrackBy = ACComponent.eTracking.eTrackBy_AC_OTHER Then
            strTrackClassOther = "A"
        ElseIf Desc2.TrackBy = ACComponent.eTracking.eTrackBy_COMP_CYCLES Then
            strTrackClassOther = "B"
        ElseIf Desc2.TrackBy = ACComponent.eTracking.eTrackBy_COMP_FIXED Then
            strTrackClassOther = "D"
        ElseIf Desc2.TrackBy = ACComponent.eTracking.eTrackBy_COMP_HOURS Then
            strTrackClassOther = "C"
        ElseIf Desc2.TrackBy = ACComponent.eTracking.eTrackBy_ENGINE_FIXED Then
            strTrackClassOther = "E"
        Else
            strTrackClassOther = ""
        End If

        ' For example, COMP_FIXED ("D") against COMP_HOURS ("C") gives 1, so the hours-tracked
        ' item comes first ascending. Two items with the same TrackBy give 0.
        cmpDesc = String.Compare(strTrackClass, strTrackClassOther)
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc

    End Function 'Compare
End Class

Public Class CompareComments : Implements IComparer
    Public Function Compare(ByVal itemDescA As Object, ByVal _
     itemDescB As Object) As Integer _
     Implements IComparer.Compare

        Dim cmpDesc As Integer = 0
        Dim Desc1 As ACComponent
        Dim Desc2 As ACComponent

        Desc1 = CType(itemDescA, ACComponent)
        Desc2 = CType(itemDescB, ACComponent)
        ' Notes are compared in full with culture rules. Two items whose notes share a long prefix
        ' are ordered by the first differing character, and Nothing notes sort first.
        cmpDesc = String.Compare(Desc1.Notes, Desc2.Notes)
        If ACComponent.m_nSortOrder = ACComponent.eSortOrder.eDesc Then
            If cmpDesc = -1 Then
                cmpDesc = 1
            ElseIf cmpDesc = 1 Then
                cmpDesc = -1
            End If
        End If
        Return cmpDesc

    End Function 'Compare
End Class
