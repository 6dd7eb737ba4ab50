' Stand-in for the DevExpress date editor (DevExpress.XtraEditors.DateEdit) and its settings
' objects, which no registry serves. A small working editor: a text box that takes a typed date
' and a button that drops down a calendar. Text holds the date as the culture's short date
' string, or "" when there is no date.

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' Settings of an editor: its buttons (kept only) and the designer's BeginInit/EndInit.
    ''' </summary>
    Public Class EditorProperties
        Implements ISupportInitialize

        Private m_Buttons As New List(Of EditorButton)

        Public ReadOnly Property Buttons() As List(Of EditorButton)
            Get
                Return m_Buttons
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ''' <summary>
    ''' Settings of a DateEdit, with those of its time part.
    ''' </summary>
    Public Class DateEditProperties
        Inherits EditorProperties

        Private m_VistaTimeProperties As New EditorProperties

        Public ReadOnly Property VistaTimeProperties() As EditorProperties
            Get
                Return m_VistaTimeProperties
            End Get
        End Property

    End Class

    Public Class DateEdit
        Inherits UserControl

        Private WithEvents m_Box As New TextBox
        Private WithEvents m_DropButton As New Button
        Private WithEvents m_Calendar As New MonthCalendar
        Private m_DropDown As New ToolStripDropDown
        Private m_Properties As New DateEditProperties
        ' The last text that was a date or empty; a typed text that is no date falls back to it.
        Private m_sLastGood As String = ""

        Public Sub New()
            m_DropButton.Dock = DockStyle.Right
            m_DropButton.Width = 18
            m_DropButton.TabStop = False
            m_Box.Dock = DockStyle.Fill
            Controls.Add(m_Box)
            Controls.Add(m_DropButton)
            m_Calendar.MaxSelectionCount = 1
            Dim host As New ToolStripControlHost(m_Calendar)
            host.Margin = Padding.Empty
            host.Padding = Padding.Empty
            m_DropDown.Padding = Padding.Empty
            m_DropDown.Items.Add(host)
            Size = New Size(100, 20)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As DateEditProperties
            Get
                Return m_Properties
            End Get
        End Property

        ''' <summary>
        ''' The date shown, as typed or set; "" when there is no date.
        ''' </summary>
        <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
        Public Overrides Property Text() As String
            Get
                Return m_Box.Text
            End Get
            Set(ByVal value As String)
                m_Box.Text = If(value, "")
                If m_Box.Text = "" OrElse IsDate(m_Box.Text) Then
                    m_sLastGood = m_Box.Text
                End If
            End Set
        End Property

        ''' <summary>
        ''' The date as a Date, or Nothing when there is none. Setting Nothing clears the text.
        ''' </summary>
        Public Property EditValue() As Object
            Get
                If IsDate(m_Box.Text) Then
                    Return CDate(m_Box.Text)
                End If
                Return Nothing
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    Text = ""
                ElseIf TypeOf value Is Date Then
                    Text = CDate(value).ToShortDateString()
                Else
                    Text = CStr(value)
                End If
            End Set
        End Property

        Private Sub m_Box_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Box.TextChanged
            OnTextChanged(e)
        End Sub

        ' A typed date is shown as a short date; text that is no date gives way to the last date.
        Private Sub m_Box_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles m_Box.Validating
            Dim s As String = m_Box.Text.Trim()
            If s = "" Then
                Text = ""
            ElseIf IsDate(s) Then
                Text = CDate(s).ToShortDateString()
            Else
                Text = m_sLastGood
            End If
        End Sub

        Private Sub m_DropButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_DropButton.Click
            If IsDate(m_Box.Text) Then
                m_Calendar.SetDate(CDate(m_Box.Text))
            End If
            m_DropDown.Show(Me, New Point(0, Height))
        End Sub

        ' The drop-down arrow.
        Private Sub m_DropButton_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles m_DropButton.Paint
            Dim cx As Integer = m_DropButton.Width \ 2
            Dim cy As Integer = m_DropButton.Height \ 2
            e.Graphics.FillPolygon(SystemBrushes.ControlText, New Point() {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 2)})
        End Sub

        Private Sub m_Calendar_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles m_Calendar.DateSelected
            Text = e.Start.ToShortDateString()
            m_DropDown.Close()
            m_Box.Focus()
        End Sub

    End Class

End Namespace
