''' <summary>
''' Dialog that adds a signed cycle count to an existing total. The caller sets TotalCycles before
''' showing it, and the load handler keeps a copy of that value as the base. On OK, the typed entry
''' is added to the base, rounded to one decimal and clamped at zero. The caller then reads the new
''' TotalCycles and AddTotalCycles after a DialogResult of OK. A key filter limits typing to digits,
''' control keys, one decimal separator and a leading minus.
''' </summary>
Public Class AddCycles

    Private m_dTotalCycles As Double = 0.0
    Private m_dOriginalTotalCycles As Double = 0.0
    Private m_dAddTotalCycles As Double = 0.0

    Public Property TotalCycles() As Double
        Get
            Return m_dTotalCycles
        End Get
        Set(ByVal value As Double)
            m_dTotalCycles = value
        End Set
    End Property

    Public Property AddTotalCycles() As Double
        Get
            Return m_dAddTotalCycles
        End Get
        Set(ByVal value As Double)
            m_dAddTotalCycles = value
        End Set
    End Property
 
    Private Sub AddCycles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        staticTotalCycles.Text = String.Format("{0:N1}", TotalCycles)
        ' OK adds to this copy, not to the label text or the current property value.
        m_dOriginalTotalCycles = TotalCycles
        AddCyclesHelp.SetHelpString(edTotalCycles, "Entered value will be ADDED to 'Total Cycles' value")
    End Sub
 
    Private Sub edNumeric_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edTotalCycles.KeyPress

        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            ' Only one decimal separator may be typed per box; the separator character comes from
            ' ZalvoNia.m_sDecimalSep.
            If e.KeyChar = ZalvoNia.m_sDecimalSep And CType(sender, TextBox).Text.IndexOf(ZalvoNia.m_sDecimalSep) = -1 Then
                'nop
            ElseIf e.KeyChar = "-" And CType(sender, TextBox).Text.IndexOf("-") = -1 Then
                ' A minus is rejected once any text is present, so it is accepted only as the
                ' first character typed.
                If CType(sender, TextBox).Text.Length > 0 Then
                    e.Handled = True
                Else
                    'nop - allow '-' to be inserted at pos 0.
                End If
            Else
                e.Handled = True
            End If

        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dTotal As Double
        dTotal = Util.NullSafeDouble(staticTotalCycles.Text, 0)
        m_dAddTotalCycles = Util.NullSafeDouble(edTotalCycles.Text, 0)
        ' The sum is formatted with N1 and parsed back, which rounds it to one decimal: a base of
        ' 100.0 plus an entry of -12.34 gives 87.66, stored as 87.7.
        TotalCycles = CType(String.Format("{0:N1}", m_dAddTotalCycles + m_dOriginalTotalCycles), Double)
        ' A negative entry larger than the base clamps the result to zero: 10 plus -25 gives 0,
        ' not -15.
        If TotalCycles < 0 Then
            TotalCycles = 0
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes a modal form, and TotalCycles keeps the value the caller
        ' set.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
