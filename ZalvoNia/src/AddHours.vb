' Dialog that adjusts two hour counters, total hours and the hour meter. The caller sets
' TotalHours and HourMeter before showing it, and Load keeps both values as originals. The user
' picks a mode with the radio buttons and enters a value. Calculate locks the inputs and writes
' the projected results into the static labels. OK parses those labels back into TotalHours and
' HourMeter, clamps negatives to zero and returns DialogResult.OK, while HoursToAdd holds the
' change applied in either mode.
Imports SkinSoft.OSSkin.OSSkin

Public Class AddHours

    ''' <summary>
    ''' Set from HourMeter in Load and used as the base for both modes in Calculate.
    ''' </summary>
    Public m_dOriginalHourMeter As Double = 0
    Private m_dOriginalTotalHours As Double = 0
    Private m_dTotalHours As Double = 0
    Private m_dHourMeter As Double = 0
    Private m_dAddTotalHours As Double = 0
    Private m_dAddHourMeter As Double = 0
    Private m_dHoursToAdd As Double = 0
    ''' <summary>
    ''' Starts True to match add mode and is kept in step with the radio buttons by
    ''' radioValues_CheckedChanged.
    ''' </summary>
    Private m_bAddHoursChecked As Boolean = True

    Public Property HoursToAdd() As Double
        Get
            Return m_dHoursToAdd
        End Get
        Set(ByVal value As Double)
            m_dHoursToAdd = value
        End Set
    End Property

    Public Property AddHoursChecked() As Boolean
        Get
            Return m_bAddHoursChecked
        End Get
        Set(ByVal value As Boolean)
            m_bAddHoursChecked = value
        End Set
    End Property

    Public Property TotalHours() As Double
        Get
            Return m_dTotalHours
        End Get
        Set(ByVal value As Double)
            m_dTotalHours = value
        End Set
    End Property

    Public Property HourMeter() As Double
        Get
            Return m_dHourMeter
        End Get
        Set(ByVal value As Double)
            m_dHourMeter = value
        End Set
    End Property

    Public Property AddTotalHours() As Double
        Get
            Return m_dAddTotalHours
        End Get
        Set(ByVal value As Double)
            m_dAddTotalHours = value
        End Set
    End Property

    Public Property AddHourMeter() As Double
        Get
            Return m_dAddHourMeter
        End Get
        Set(ByVal value As Double)
            m_dAddHourMeter = value
        End Set
    End Property

    ''' <summary>
    ''' Handles both radio buttons. The field being disabled is cleared so only the active mode's
    ''' entry stays on screen.
    ''' </summary>
    Private Sub radioValues_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioAddHours.CheckedChanged, radioEnterHourMeter.CheckedChanged
        If radioAddHours.Checked = True Then
            AddHoursChecked() = True
            edHourMeter.Text = ""
            edTotalHours.Enabled = True
            edHourMeter.Enabled = False
        Else
            AddHoursChecked() = False
            edTotalHours.Text = ""
            edTotalHours.Enabled = False
            edHourMeter.Enabled = True
        End If
    End Sub

    Private Sub AddHours_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RemoveSkin(staticHourMeter, False)

        staticTotalHours.Text = String.Format("{0:N1}", TotalHours)
        staticHourMeter.Text = String.Format("{0:N1}", HourMeter)
        ' Calculate works from these snapshots rather than the label text, which it overwrites
        ' with results.
        m_dOriginalTotalHours = TotalHours
        m_dOriginalHourMeter = HourMeter

        'Set Tooltips
        AddHoursHelp.SetHelpString(edTotalHours, "Entered value will be ADDED to both 'Total Hours' and 'Hour Meter'")
        AddHoursHelp.SetHelpString(edHourMeter, "Entered value will REPLACE the 'Hour Meter' value and adjust the 'Total Hours' value")
    End Sub

    ''' <summary>
    ''' Digits and control keys pass. The decimal separator is accepted once per box, and a minus
    ''' sign only while the box is empty. Every other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub edNumeric_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edHourMeter.KeyPress, edTotalHours.KeyPress
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        ElseIf e.KeyChar = ZalvoNia.m_sDecimalSep And (DirectCast(sender, TextBox).Text.IndexOf(ZalvoNia.m_sDecimalSep) = -1) Then
        ElseIf e.KeyChar = "-" And (DirectCast(sender, TextBox).Text.IndexOf("-") = -1) Then
            If (DirectCast(sender, TextBox).Text.Length > 0) Then e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Dim dTotalHours As Double = NullSafeDouble(staticTotalHours.Text, 0)
        Dim dHourMeter As Double = NullSafeDouble(staticHourMeter.Text, 0)

        ' Calculate can run once: it disables itself and the radios, makes the entries read-only
        ' and enables OK, so OK only commits a calculated result.
        btnOK.Enabled = True
        btnCalculate.Enabled = False
        radioAddHours.Enabled = False
        radioEnterHourMeter.Enabled = False
        edHourMeter.ReadOnly = True
        edTotalHours.ReadOnly = True
        edHourMeter.BackColor = Color.Gray
        edTotalHours.BackColor = Color.Gray
        Dim dNewTotalHours As Double = 0

        ' In add mode the entered amount is added to both originals. For example, totals 120.0 and
        ' meter 45.5 with 10 entered show 130.0 and 55.5.
        If radioAddHours.Checked Then
            'Save the hours to add
            m_dAddTotalHours = NullSafeDouble(edTotalHours.Text, 0)
            HoursToAdd = m_dAddTotalHours
            staticTotalHours.Text = String.Format("{0:N1}", (m_dAddTotalHours + m_dOriginalTotalHours))
            ' A result of zero or below is shown as "0.00". Other results use N1 and show one
            ' decimal place.
            If (NullSafeDouble(staticTotalHours.Text, 0)) <= 0 Then staticTotalHours.Text = "0.00"
            m_dAddHourMeter = NullSafeDouble(edHourMeter.Text, 0)
            staticHourMeter.Text = String.Format("{0:N1}", (m_dAddTotalHours + m_dOriginalHourMeter))
            If (NullSafeDouble(staticHourMeter.Text, 0)) <= 0 Then staticHourMeter.Text = "0.00"
        Else
            ' In replace mode the entry becomes the meter, and the difference from the original
            ' meter is applied to total hours. For example, meter 45.5, total 120.0 and entry 50
            ' give HoursToAdd 4.5 and total 124.5.
            m_dAddTotalHours = NullSafeDouble(edTotalHours.Text, 0)
            m_dAddHourMeter = NullSafeDouble(edHourMeter.Text, 0)
            If m_dAddHourMeter < 0 Then
                MessageBox.Show("May not set hour meter value to less than zero.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
            HoursToAdd = m_dAddHourMeter - m_dOriginalHourMeter
            dNewTotalHours = m_dOriginalTotalHours + HoursToAdd
            staticTotalHours.Text = String.Format("{0:N1}", dNewTotalHours)
            If (NullSafeDouble(staticTotalHours.Text, 0)) <= 0 Then staticTotalHours.Text = "0.00"
            staticHourMeter.Text = String.Format("{0:N1}", m_dAddHourMeter)
            If (NullSafeDouble(staticHourMeter.Text, 0)) <= 0 Then staticHourMeter.Text = "0.00"
            ' Setting the meter to zero needs confirmation. Answering No disables OK, so only
            ' Cancel remains.
            If ((m_dAddHourMeter = 0) AndAlso (MessageBox.Show("Are you sure you want to set the Hour Meter hours to zero?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No)) Then
                btnOK.Enabled = False
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Values are read back from the label text, so they carry the one-decimal rounding of the
        ' N1 format, not the raw sums.
        TotalHours() = NullSafeDouble(staticTotalHours.Text, 0)
        HourMeter() = NullSafeDouble(staticHourMeter.Text, 0)
        If TotalHours < 0 Then TotalHours = 0
        If HourMeter < 0 Then HourMeter = 0
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' With ShowDialog, setting DialogResult closes the form. TotalHours and HourMeter keep the
        ' values the caller set, because only OK writes them.
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
