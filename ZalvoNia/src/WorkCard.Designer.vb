<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkCard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.AircraftBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ACComponentBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WorkCardReportViewer = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.AircraftBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ACComponentBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AircraftBindingSource
        '
        Me.AircraftBindingSource.DataSource = GetType(Global.ZalvoNia.Aircraft)
        '
        'ACComponentBindingSource
        '
        Me.ACComponentBindingSource.DataSource = GetType(Global.ZalvoNia.ACComponent)
        '
        'WorkCardReportViewer
        '
        Me.WorkCardReportViewer.AutoScroll = True
        Me.WorkCardReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource3.Name = "ZalvoNia_Aircraft"
        ReportDataSource3.Value = Me.AircraftBindingSource
        ReportDataSource4.Name = "ZalvoNia_ACComponent"
        ReportDataSource4.Value = Me.ACComponentBindingSource
        Me.WorkCardReportViewer.LocalReport.DataSources.Add(ReportDataSource3)
        Me.WorkCardReportViewer.LocalReport.DataSources.Add(ReportDataSource4)
        Me.WorkCardReportViewer.LocalReport.DisplayName = "Work Card"
        Me.WorkCardReportViewer.LocalReport.ReportEmbeddedResource = "ZalvoNia.WorkCardRpt.rdlc"
        Me.WorkCardReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.WorkCardReportViewer.Name = "WorkCardReportViewer"
        Me.WorkCardReportViewer.Size = New System.Drawing.Size(696, 523)
        Me.WorkCardReportViewer.TabIndex = 0
        '
        'WorkCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(696, 523)
        Me.Controls.Add(Me.WorkCardReportViewer)
        Me.Name = "WorkCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Card"
        CType(Me.AircraftBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ACComponentBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WorkCardReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents AircraftBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ACComponentBindingSource As System.Windows.Forms.BindingSource
End Class
