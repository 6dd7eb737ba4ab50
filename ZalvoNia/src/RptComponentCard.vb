''' <summary>
''' Shows one ComponentCard in a report viewer. The caller must set ComponentCardItem before the
''' form loads, because the Load handler binds it to the binding source, switches the viewer to
''' print layout, and then refreshes the report.
''' </summary>
Public Class RptComponentCard
    Private m_componentCardItem As Global.ZalvoNia.ComponentCard
    Public Property ComponentCardItem() As Global.ZalvoNia.ComponentCard
        Get
            Return m_componentCardItem
        End Get
        Set(ByVal value As Global.ZalvoNia.ComponentCard)
            m_componentCardItem = value
        End Set
    End Property

    Private Sub RptComponentCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ComponentCardBindingSource.DataSource = Me.ComponentCardItem
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.Update()
        ReportViewer1.RefreshReport()
    End Sub
End Class
