<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddHours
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.staticTotalHours = New System.Windows.Forms.TextBox
        Me.staticHourMeter = New System.Windows.Forms.TextBox
        Me.edTotalHours = New System.Windows.Forms.TextBox
        Me.edHourMeter = New System.Windows.Forms.TextBox
        Me.radioAddHours = New System.Windows.Forms.RadioButton
        Me.radioEnterHourMeter = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.AddHoursHelp = New System.Windows.Forms.HelpProvider
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(254, 105)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&Apply"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(254, 132)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(61, 103)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(111, 23)
        Me.btnCalculate.TabIndex = 4
        Me.btnCalculate.Text = "Calculate &Hours"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'staticTotalHours
        '
        Me.staticTotalHours.BackColor = System.Drawing.Color.LightGray
        Me.staticTotalHours.Location = New System.Drawing.Point(238, 21)
        Me.staticTotalHours.Name = "staticTotalHours"
        Me.staticTotalHours.ReadOnly = True
        Me.staticTotalHours.Size = New System.Drawing.Size(100, 20)
        Me.staticTotalHours.TabIndex = 3
        Me.staticTotalHours.TabStop = False
        Me.staticTotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'staticHourMeter
        '
        Me.staticHourMeter.BackColor = System.Drawing.Color.Black
        Me.staticHourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.staticHourMeter.ForeColor = System.Drawing.Color.White
        Me.staticHourMeter.Location = New System.Drawing.Point(238, 75)
        Me.staticHourMeter.Name = "staticHourMeter"
        Me.staticHourMeter.ReadOnly = True
        Me.staticHourMeter.Size = New System.Drawing.Size(100, 20)
        Me.staticHourMeter.TabIndex = 4
        Me.staticHourMeter.TabStop = False
        Me.staticHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edTotalHours
        '
        Me.edTotalHours.Location = New System.Drawing.Point(121, 36)
        Me.edTotalHours.MaxLength = 9
        Me.edTotalHours.Name = "edTotalHours"
        Me.edTotalHours.Size = New System.Drawing.Size(82, 20)
        Me.edTotalHours.TabIndex = 1
        Me.edTotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edHourMeter
        '
        Me.edHourMeter.Enabled = False
        Me.edHourMeter.Location = New System.Drawing.Point(121, 63)
        Me.edHourMeter.MaxLength = 10
        Me.edHourMeter.Name = "edHourMeter"
        Me.edHourMeter.Size = New System.Drawing.Size(82, 20)
        Me.edHourMeter.TabIndex = 3
        Me.edHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'radioAddHours
        '
        Me.radioAddHours.AutoSize = True
        Me.radioAddHours.Checked = True
        Me.radioAddHours.Location = New System.Drawing.Point(11, 37)
        Me.radioAddHours.Name = "radioAddHours"
        Me.radioAddHours.Size = New System.Drawing.Size(75, 17)
        Me.radioAddHours.TabIndex = 0
        Me.radioAddHours.TabStop = True
        Me.radioAddHours.Text = "Add Hours"
        Me.radioAddHours.UseVisualStyleBackColor = True
        '
        'radioEnterHourMeter
        '
        Me.radioEnterHourMeter.AutoSize = True
        Me.radioEnterHourMeter.Location = New System.Drawing.Point(11, 63)
        Me.radioEnterHourMeter.Name = "radioEnterHourMeter"
        Me.radioEnterHourMeter.Size = New System.Drawing.Size(106, 17)
        Me.radioEnterHourMeter.TabIndex = 2
        Me.radioEnterHourMeter.TabStop = True
        Me.radioEnterHourMeter.Text = "Enter Hour Meter"
        Me.radioEnterHourMeter.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(254, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Total Hours"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(239, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Existing Hour Meter"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radioAddHours)
        Me.GroupBox1.Controls.Add(Me.edTotalHours)
        Me.GroupBox1.Controls.Add(Me.radioEnterHourMeter)
        Me.GroupBox1.Controls.Add(Me.edHourMeter)
        Me.GroupBox1.Controls.Add(Me.btnCalculate)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(220, 143)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enter Hours - Select Option"
        '
        'AddHours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(363, 164)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.staticHourMeter)
        Me.Controls.Add(Me.staticTotalHours)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddHours"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Hours"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents staticTotalHours As System.Windows.Forms.TextBox
    Friend WithEvents staticHourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edTotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edHourMeter As System.Windows.Forms.TextBox
    Friend WithEvents radioAddHours As System.Windows.Forms.RadioButton
    Friend WithEvents radioEnterHourMeter As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AddHoursHelp As System.Windows.Forms.HelpProvider
End Class
