<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateIntervalCalculator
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dateInitialDate = New System.Windows.Forms.DateTimePicker()
        Me.radioMonths = New System.Windows.Forms.RadioButton()
        Me.radioYears = New System.Windows.Forms.RadioButton()
        Me.radioDays = New System.Windows.Forms.RadioButton()
        Me.edCalculatedDueDate = New System.Windows.Forms.TextBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.numInterval = New System.Windows.Forms.NumericUpDown()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.DateCalcToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Complied w/ Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Add"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Calculated Date"
        '
        'dateInitialDate
        '
        Me.dateInitialDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateInitialDate.Location = New System.Drawing.Point(112, 27)
        Me.dateInitialDate.Name = "dateInitialDate"
        Me.dateInitialDate.Size = New System.Drawing.Size(85, 20)
        Me.dateInitialDate.TabIndex = 0
        Me.DateCalcToolTip.SetToolTip(Me.dateInitialDate, "Choose date when item was complied with")
        '
        'radioMonths
        '
        Me.radioMonths.AutoSize = True
        Me.radioMonths.Location = New System.Drawing.Point(134, 32)
        Me.radioMonths.Name = "radioMonths"
        Me.radioMonths.Size = New System.Drawing.Size(60, 17)
        Me.radioMonths.TabIndex = 1
        Me.radioMonths.TabStop = True
        Me.radioMonths.Text = "Months"
        Me.radioMonths.UseVisualStyleBackColor = True
        '
        'radioYears
        '
        Me.radioYears.AutoSize = True
        Me.radioYears.Location = New System.Drawing.Point(134, 55)
        Me.radioYears.Name = "radioYears"
        Me.radioYears.Size = New System.Drawing.Size(52, 17)
        Me.radioYears.TabIndex = 3
        Me.radioYears.TabStop = True
        Me.radioYears.Text = "Years"
        Me.radioYears.UseVisualStyleBackColor = True
        '
        'radioDays
        '
        Me.radioDays.AutoSize = True
        Me.radioDays.Location = New System.Drawing.Point(134, 9)
        Me.radioDays.Name = "radioDays"
        Me.radioDays.Size = New System.Drawing.Size(49, 17)
        Me.radioDays.TabIndex = 2
        Me.radioDays.TabStop = True
        Me.radioDays.Text = "Days"
        Me.radioDays.UseVisualStyleBackColor = True
        '
        'edCalculatedDueDate
        '
        Me.edCalculatedDueDate.Location = New System.Drawing.Point(112, 183)
        Me.edCalculatedDueDate.Name = "edCalculatedDueDate"
        Me.edCalculatedDueDate.ReadOnly = True
        Me.edCalculatedDueDate.Size = New System.Drawing.Size(84, 20)
        Me.edCalculatedDueDate.TabIndex = 8
        Me.edCalculatedDueDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(112, 141)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(85, 23)
        Me.btnCalculate.TabIndex = 1
        Me.btnCalculate.Text = "&Calculate!"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.numInterval)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.radioMonths)
        Me.GroupBox1.Controls.Add(Me.radioDays)
        Me.GroupBox1.Controls.Add(Me.radioYears)
        Me.GroupBox1.Location = New System.Drawing.Point(71, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 82)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'numInterval
        '
        Me.numInterval.Location = New System.Drawing.Point(41, 32)
        Me.numInterval.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.numInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInterval.Name = "numInterval"
        Me.numInterval.Size = New System.Drawing.Size(85, 20)
        Me.numInterval.TabIndex = 4
        Me.numInterval.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(235, 21)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(58, 23)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.Location = New System.Drawing.Point(203, 181)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(49, 23)
        Me.btnCopy.TabIndex = 2
        Me.btnCopy.Text = "Co&py"
        Me.DateCalcToolTip.SetToolTip(Me.btnCopy, "Copy calculated date to clipboard for pasting")
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(113, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "(MM/DD/YYYY)"
        '
        'DateIntervalCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 211)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.edCalculatedDueDate)
        Me.Controls.Add(Me.dateInitialDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DateIntervalCalculator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Date Interval Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dateInitialDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents radioMonths As System.Windows.Forms.RadioButton
    Friend WithEvents radioYears As System.Windows.Forms.RadioButton
    Friend WithEvents radioDays As System.Windows.Forms.RadioButton
    Friend WithEvents edCalculatedDueDate As System.Windows.Forms.TextBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents DateCalcToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents numInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
