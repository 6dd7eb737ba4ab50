''' <summary>
''' A dialog that adds a signed number of landings to a running total. TotalLandings must be set
''' before the form loads, because Load displays it. OK adds the entered amount, which is also kept
''' in AddTotalLandings, to TotalLandings. Cancel leaves both properties as they were.
''' </summary>
Public Class AddLandings

    Private m_nTotalLandings As Integer = 0
    Private m_nAddTotalLandings As Integer = 0

    Public Property TotalLandings() As Integer
        Get
            Return m_nTotalLandings
        End Get
        Set(ByVal Value As Integer)
            m_nTotalLandings = Value
        End Set

    End Property

    Public Property AddTotalLandings() As Integer
        Get
            Return m_nAddTotalLandings
        End Get
        Set(ByVal Value As Integer)
            m_nAddTotalLandings = Value
        End Set
    End Property

    Private Sub AddLandings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        staticTotalLandings.Text = Util.NullSafeInteger(TotalLandings, 0)
    End Sub

    Private Sub edNumeric_KeyPress(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                  Handles edTotalLandings.KeyPress

        ' Digits and control keys such as backspace pass through. A minus is accepted only while
        ' the text holds none, so at most one can be typed. Every other key is swallowed by
        ' setting Handled.
        If (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            'ignore
        ElseIf e.KeyChar = "-" And sender.Text.IndexOf("-") = -1 Then
            If sender.text.indexof("-") <> 0 Then
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim nStaticTotalLandings As Integer

        nStaticTotalLandings = Util.NullSafeInteger(staticTotalLandings.Text, 0)
        AddTotalLandings = Util.NullSafeInteger(edTotalLandings.Text, 0)
        ' The entry may be negative, so landings can be taken away. The sum is floored at zero: a
        ' total of 10 with -15 entered gives -5, which is stored as 0.
        TotalLandings = TotalLandings + AddTotalLandings

        If TotalLandings < 0 Then
            TotalLandings = 0
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
