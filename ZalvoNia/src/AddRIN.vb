''' <summary>
''' Dialog that shows the current total RIN and takes an amount to add, which may be negative, then
''' returns the new total. The caller sets TotalRIN first. On OK the entered value is added, the
''' result is floored at zero, and the dialog closes so the caller can read TotalRIN and
''' AddTotalRIN.
''' </summary>
Public Class AddRIN

    Private m_dTotalRIN As Double = 0.0
    Private m_dAddTotalRIN As Double = 0.0


    Public Property TotalRIN() As Double
        Get
            Return m_dTotalRIN
        End Get
        Set(ByVal value As Double)
            m_dTotalRIN = value
        End Set
    End Property

    Public Property AddTotalRIN() As Double
        Get
            Return m_dAddTotalRIN
        End Get
        Set(ByVal value As Double)
            m_dAddTotalRIN = value
        End Set
    End Property

    Private Sub AddRIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.staticTotalRIN.Text = String.Format("{0:N1}", Util.NullSafeDouble(Me.TotalRIN, 0))
    End Sub

    Private Sub edNumeric_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edTotalRIN.KeyPress
        ' Digits and control keys such as Backspace pass. The decimal separator passes only when
        ' the box has none yet, and a minus only into an empty box: "-" typed on "" is kept, but
        ' on "5" it is dropped.
        If Char.IsDigit(e.KeyChar) Or _
           Char.IsControl(e.KeyChar) Then

        ElseIf (e.KeyChar = ZalvoNia.m_sDecimalSep) And (sender.text.indexof(ZalvoNia.m_sDecimalSep) = -1) Then
        ElseIf e.KeyChar = "-" And CType(sender, TextBox).Text.IndexOf("-") = -1 Then
            If CType(sender, TextBox).Text.Length > 0 Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dNew As Double = 0.0

        dNew = Util.NullSafeDouble(Me.staticTotalRIN.Text, 0)
        Me.AddTotalRIN = Util.NullSafeDouble(Me.edTotalRIN.Text, 0)
        Me.TotalRIN = Me.TotalRIN + Me.AddTotalRIN

        ' For example, a TotalRIN of 12.5 plus an entry of -20 gives -7.5, which is stored as 0.
        If Me.TotalRIN < 0.0 Then
            Me.TotalRIN = 0.0
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
