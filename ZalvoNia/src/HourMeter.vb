''' <summary>
''' Dialog for entering a new hour meter reading for one aircraft and tab. The caller sets
''' AircraftID, TabNumber and CurrentHourMeter before showing it, because Load reads
''' CurrentHourMeter to fill both boxes. Apply validates the input, saves the value through
''' Aircraft.UpdateAircraftHourMeter, flags the main form as changed and closes with OK. Cancel
''' closes with Cancel. The window position is restored on load and saved on close.
''' </summary>
Public Class HourMeter

    Private FormSettings As FormSettingStore

    Private m_nAircraftID As Integer = 0
    Private m_dCurrentHourMeter As Double = 0.0
    Private m_dNewHourMeter As Double = 0.0
    Private m_nTabNumber As Integer = 0

    Public Property AircraftID() As Integer
        Get
            Return m_nAircraftID
        End Get
        Set(ByVal Value As Integer)
            m_nAircraftID = Value
        End Set
    End Property

    Public Property CurrentHourMeter() As Double
        Get
            Return m_dCurrentHourMeter
        End Get
        Set(ByVal Value As Double)
            m_dCurrentHourMeter = Value
        End Set
    End Property

    Public Property NewHourMeter() As Double
        Get
            Return m_dNewHourMeter
        End Get
        Set(ByVal Value As Double)
            m_dNewHourMeter = Value
        End Set
    End Property

    Public Property TabNumber() As Integer
        Get
            Return m_nTabNumber
        End Get
        Set(ByVal Value As Integer)
            m_nTabNumber = Value
        End Set
    End Property

    Private Sub HourMeter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Create an instance of our form settings 
        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Me.Name)

        '--Apply our saved form position to this form.
        FormSettings.ApplySettings(Me)

        edCurrentHourMeter.Text = String.Format("{0:0.00}", CurrentHourMeter)
        ' The new-value box starts with the current reading, so the user edits from it rather than
        ' typing from scratch.
        edNewHourMeter.Text = String.Format("{0:0.00}", CurrentHourMeter)
        edNewHourMeter.Focus()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        ' A tab number of 0 counts as not supplied, and the dialog stays open.
        If TabNumber = 0 Then
            MsgBox("No tab number specified.", vbCritical, "Warning")
            Exit Sub
        End If

        ' For an Integer, Nothing compares equal to 0, so an AircraftID of 0 is rejected here.
        If AircraftID = Nothing Then
            MsgBox("Aircraft ID not specified by caller.", vbCritical, "Warning")
            Exit Sub
        End If

        Try
            ' CDbl follows the current culture and throws on empty or unparsable text, so the
            ' Catch reports it and keeps the dialog open in that case.
            NewHourMeter = Util.NullSafeDouble(CDbl(edNewHourMeter.Text), 0)
        Catch
            MsgBox("Invalid hour meter value.", vbExclamation, "Warning")
            Exit Sub
        End Try

        Dim objData As Aircraft = New Aircraft

        objData.AircraftID = AircraftID

        ' If the update fails, the dialog stays open so the user can retry or cancel.
        If objData.UpdateAircraftHourMeter(AircraftID, TabNumber, NewHourMeter) <> True Then
            MsgBox("Unable to update hour meter value.", vbExclamation, "Warning")
            Exit Sub
        End If

        ' Marks unsaved changes on the main form and refreshes its title bar to show that.
        ZalvoNia.m_bRecordChanged = True
        ZalvoNia.SetTitleBarText(True)

        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub HourMeter_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        '--Save our form position when the form closes
        FormSettings.SaveSettings(Me)

    End Sub

    Private Sub edit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edNewHourMeter.KeyPress

        Dim sName As String = sender.name

        sName = sName.ToLower()

        ' Digits and control keys such as Backspace pass through. Any other character except the
        ' decimal separator is blocked with a beep.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            If e.KeyChar <> ZalvoNia.m_sDecimalSep Then
                '   Not a numeric character
                e.Handled = True
                Beep()
            Else
                'check for one (only one) decimal separator
                If (e.KeyChar = ZalvoNia.m_sDecimalSep) And sender.text.indexof(ZalvoNia.m_sDecimalSep) <> -1 Then
                    ' A second separator is allowed only when the whole text is selected, since
                    ' typing replaces the selection. For example, with "12.5" fully selected,
                    ' typing the separator leaves just the separator.
                    If sender.selectedText <> sender.text Then
                        e.handled = True  'only one in the string
                        Beep()
                    End If
                End If
            End If

        End If

    End Sub


End Class
