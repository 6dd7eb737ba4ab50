''' <summary>
''' Dialog that edits the description of one of three custom reports, chosen by CustomReportNumber,
''' which defaults to 1. The caller sets ReportDescription before showing the dialog so Load can
''' prefill the text box. OK validates the text, stores it in the matching application setting,
''' saves the settings and returns DialogResult.OK.
''' </summary>
Public Class SetCustomRptDescription

    Private m_nCustomReportNumber As Integer = 1
    Private m_sReportDescription As String = ""

    Public Property CustomReportNumber() As Integer
        Get
            Return m_nCustomReportNumber
        End Get
        Set(ByVal Value As Integer)
            m_nCustomReportNumber = Value
        End Set
    End Property

    Public Property ReportDescription() As String
        Get
            Return m_sReportDescription
        End Get
        Set(ByVal Value As String)
            m_sReportDescription = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ReportDescription = edCustomDescription.Text
        ' Empty text keeps the dialog open and changes no setting.
        If String.IsNullOrEmpty(ReportDescription) Then
            MsgBox("Please enter report description and press OK.", MsgBoxStyle.Exclamation, "Warning")
            Return
        End If

        ' Each straight apostrophe is replaced by an acute accent before storing, so "Pilot's log"
        ' is saved as "Pilot´s log".
        ReportDescription = ReportDescription.Replace("'", "´")
        ' A number other than 1, 2 or 3 stores nothing, yet Save still runs and the dialog returns
        ' OK.
        If (CustomReportNumber = 1) Then
            My.Settings.Custom1RptDesc = ReportDescription
        ElseIf (CustomReportNumber = 2) Then
            My.Settings.Custom2RptDesc = ReportDescription
        ElseIf (CustomReportNumber = 3) Then
            My.Settings.Custom3RptDesc = ReportDescription
        End If
        My.Settings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SetCustomRptDescription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        edCustomDescription.Text = ReportDescription
    End Sub
End Class
