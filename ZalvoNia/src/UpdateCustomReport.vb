' Lets the user view, rename and reset the descriptions of three custom reports held in
' application settings. The list box is rebuilt from those settings on load and after each edit or
' delete. Edit and double-click both hand the selected entry to a separate description dialog.
' Delete restores the default name and saves the settings. OK only closes the form with an OK
' result.
Option Explicit On
Public Class UpdateCustomReport

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub

  Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
    Dim Dlg As New SetCustomRptDescription
    ' List positions 0 to 2 map to report numbers 1 to 3, so the second entry is passed as report
    ' 2.
    Dlg.CustomReportNumber = lbCustomReport.SelectedIndex + 1
    Dlg.ReportDescription = lbCustomReport.Text
    Dlg.ShowDialog(Me)
    Dlg.Dispose()
    ' The list is reloaded from settings after the dialog closes, so a description it saved shows
    ' up here.
    RefreshDescriptionList()
  End Sub

  Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
    If MsgBox("Delete Customized description for selected report?", MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.No Then Exit Sub
    ' With no selection (index -1) no branch matches, and the settings are saved unchanged.
    If lbCustomReport.SelectedIndex = 0 Then
      My.Settings.Custom1RptDesc = "Custom Report 1"
    ElseIf lbCustomReport.SelectedIndex = 1 Then
      My.Settings.Custom2RptDesc = "Custom Report 2"
    ElseIf lbCustomReport.SelectedIndex = 2 Then
      My.Settings.Custom3RptDesc = "Custom Report 3"
    End If
    My.Settings.Save()
    RefreshDescriptionList()
  End Sub

  Private Sub RefreshDescriptionList()
    lbCustomReport.Items.Clear()
    lbCustomReport.Items.Add(My.Settings.Custom1RptDesc)
    lbCustomReport.Items.Add(My.Settings.Custom2RptDesc)
    lbCustomReport.Items.Add(My.Settings.Custom3RptDesc)
    ' Each reload selects the first entry, so Edit and Delete always act on a valid index
    ' afterwards.
    lbCustomReport.SetSelected(0, True)
  End Sub

  Private Sub UpdateCustomReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    RefreshDescriptionList()
  End Sub

  Private Sub lbCustomReport_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCustomReport.DoubleClick
    btnEdit.PerformClick()
  End Sub
End Class
