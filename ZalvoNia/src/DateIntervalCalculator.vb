''' <summary>
''' Adds a chosen number of days, months or years to a start date and shows the result as a short
''' date string. The three radio button handlers store the selected unit in m_nIntervalType.
''' btnCalculate_Click then applies that unit to the picker's date with the numInterval value. A
''' successful result is kept in CalculatedDate and shown in edCalculatedDueDate, whose text changes
''' enable or disable btnCopy. btnCopy_Click places the stored string, not the text box, on the
''' clipboard.
''' </summary>
Public Class DateIntervalCalculator

#Region "Member Definitions"

    Private Const K_CALC_BY_DAYS As Integer = 1
    Private Const K_CALC_BY_MONTHS As Integer = 2
    Private Const K_CALC_BY_YEARS As Integer = 3

    ''' <summary>
    ''' Zero matches none of the unit constants, so while it stays zero btnCalculate_Click shows the
    ''' default DateTime instead of a sum.
    ''' </summary>
    Private m_nIntervalType As Integer = 0
    ''' <summary>
    ''' Holds the last successful result, which is kept after a failed calculation even though the
    ''' text box is cleared.
    ''' </summary>
    Private m_sCalculateDate As String = ""

#End Region

    ''' <summary>
    ''' Shows fixed usage instructions and changes no state.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        Dim strMsg As String

        strMsg = "Use this calculator to determine a final date from a start date" & Environment.NewLine
        strMsg = strMsg & "and an interval that you select. For example, you can use it to" & Environment.NewLine
        strMsg = strMsg & "calculate the date 60 days from today. Here's how:" & Environment.NewLine
        strMsg = strMsg & " 'Complied w/Date' - Contains the current system date.  Leave" & Environment.NewLine
        strMsg = strMsg & " the default date if you want 60 days from today (otherwise," & Environment.NewLine
        strMsg = strMsg & " enter the date to start calculating from)." & Environment.NewLine
        strMsg = strMsg & " 'Add' - Enter the number of days to add. In this example: 60." & Environment.NewLine
        strMsg = strMsg & " Select the interval period. We want 60 DAYS, so click 'DAYS'." & Environment.NewLine
        strMsg = strMsg & " Press 'Calculate!' to find the result."

        strMsg = strMsg & Environment.NewLine
        strMsg = strMsg & Environment.NewLine
        strMsg = strMsg & "Press 'Copy' to copy the result to the clipboard which may be"
        strMsg = strMsg & Environment.NewLine
        strMsg = strMsg & "pasted into another text box."

        MessageBox.Show(strMsg, _
                        "Interval Calculator Help", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

    Private Property CalculatedDate() As String
        Get
            CalculatedDate = m_sCalculateDate
        End Get
        Set(ByVal value As String)
            m_sCalculateDate = value
        End Set
    End Property

    ''' <summary>
    ''' Checking radioDays raises its CheckedChanged handler when the state changes, making days the
    ''' starting unit.
    ''' </summary>
    Private Sub DateIntervalCalculator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        radioDays.Checked = True

    End Sub

    Private Sub edCalculatedDueDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCalculatedDueDate.TextChanged

        '-- if resulting string is blank, disable btnCopy

        If String.IsNullOrEmpty(edCalculatedDueDate.Text) Then
            btnCopy.Enabled = False
        Else
            btnCopy.Enabled = True
        End If

    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Dim calcDate As DateTime
        Dim dtCalc As DateTime = New DateTime

        ' The picker value may carry a time of day, but ToShortDateString drops it from the
        ' displayed result.
        dtCalc = dateInitialDate.Value   '-- Start here...

        calcDate = New DateTime
        Util.TakeTypedNumber(numInterval)

        Try
            If (m_nIntervalType = K_CALC_BY_DAYS) Then
                ' Days accept fractions, but months and years go through Convert.ToInt32, which
                ' rounds half to even, so 2.5 months adds 2. AddMonths clamps to the month's last
                ' day, so January 31 plus 1 month gives February 28 or 29.
                calcDate = dtCalc.AddDays(Convert.ToDouble(numInterval.Value))
            ElseIf (m_nIntervalType = K_CALC_BY_MONTHS) Then
                calcDate = dtCalc.AddMonths(Convert.ToInt32(numInterval.Value))
            ElseIf (m_nIntervalType = K_CALC_BY_YEARS) Then
                calcDate = dtCalc.AddYears(Convert.ToInt32(numInterval.Value))
            End If
        Catch ex As Exception
            MsgBox("Value entered was too large. Please try another value.", MsgBoxStyle.Exclamation, "Warning")
            edCalculatedDueDate.Text = ""
            Exit Sub
        End Try

        CalculatedDate = calcDate.ToShortDateString
        edCalculatedDueDate.Text = CalculatedDate
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so each unit handler acts only when
    ''' its button becomes checked.
    ''' </summary>
    Private Sub radioMonths_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioMonths.CheckedChanged
        If radioMonths.Checked = True Then
            m_nIntervalType = K_CALC_BY_MONTHS
        End If
    End Sub

    Private Sub radioDays_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioDays.CheckedChanged
        If radioDays.Checked = True Then
            m_nIntervalType = K_CALC_BY_DAYS
        End If
    End Sub

    Private Sub radioYears_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioYears.CheckedChanged
        If radioYears.Checked = True Then
            m_nIntervalType = K_CALC_BY_YEARS
        End If
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Copies the stored result, which matches the text box after each successful calculation.
        Clipboard.SetText(CalculatedDate, TextDataFormat.Text)
        MsgBox("Calculated date has been placed on clipboard.", MsgBoxStyle.Information, "Notice")
    End Sub
End Class
