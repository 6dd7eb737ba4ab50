<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateCustomReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.Label1 = New System.Windows.Forms.Label
    Me.lbCustomReport = New System.Windows.Forms.ListBox
    Me.btnEdit = New System.Windows.Forms.Button
    Me.btnOK = New System.Windows.Forms.Button
    Me.btnDelete = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(12, 9)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(191, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Select Report Description to Customize"
    '
    'lbCustomReport
    '
    Me.lbCustomReport.FormattingEnabled = True
    Me.lbCustomReport.Location = New System.Drawing.Point(15, 26)
    Me.lbCustomReport.Name = "lbCustomReport"
    Me.lbCustomReport.Size = New System.Drawing.Size(282, 56)
    Me.lbCustomReport.TabIndex = 0
    '
    'btnEdit
    '
    Me.btnEdit.Location = New System.Drawing.Point(60, 88)
    Me.btnEdit.Name = "btnEdit"
    Me.btnEdit.Size = New System.Drawing.Size(75, 23)
    Me.btnEdit.TabIndex = 1
    Me.btnEdit.Text = "&Edit..."
    Me.btnEdit.UseVisualStyleBackColor = True
    '
    'btnOK
    '
    Me.btnOK.Location = New System.Drawing.Point(222, 88)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 3
    Me.btnOK.Text = "&OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnDelete
    '
    Me.btnDelete.Location = New System.Drawing.Point(141, 88)
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.Size = New System.Drawing.Size(75, 23)
    Me.btnDelete.TabIndex = 2
    Me.btnDelete.Text = "&Delete"
    Me.btnDelete.UseVisualStyleBackColor = True
    '
    'UpdateCustomReport
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(312, 120)
    Me.Controls.Add(Me.btnDelete)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.btnEdit)
    Me.Controls.Add(Me.lbCustomReport)
    Me.Controls.Add(Me.Label1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "UpdateCustomReport"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Custom Report Descriptions"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lbCustomReport As System.Windows.Forms.ListBox
  Friend WithEvents btnEdit As System.Windows.Forms.Button
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnDelete As System.Windows.Forms.Button
End Class
