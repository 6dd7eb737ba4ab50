<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportBuilder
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.radioSortBySerialNum = New System.Windows.Forms.RadioButton
        Me.radioSortByProjectedDate = New System.Windows.Forms.RadioButton
        Me.radioSortByPartNum = New System.Windows.Forms.RadioButton
        Me.radioSortByATA = New System.Windows.Forms.RadioButton
        Me.radioSortByType = New System.Windows.Forms.RadioButton
        Me.radioSortByDesc = New System.Windows.Forms.RadioButton
        Me.radioSortDescending = New System.Windows.Forms.RadioButton
        Me.radioSortAscending = New System.Windows.Forms.RadioButton
        Me.radioSectionsSeparately = New System.Windows.Forms.RadioButton
        Me.radioSectionsTogether = New System.Windows.Forms.RadioButton
        Me.radioSortByDaysRemaining = New System.Windows.Forms.RadioButton
        Me.radioSortByTrackedBy = New System.Windows.Forms.RadioButton
        Me.radioSortByLocation = New System.Windows.Forms.RadioButton
        Me.radioSortByComments = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.radioSortByLineNum = New System.Windows.Forms.RadioButton
        Me.comboReportStyle = New System.Windows.Forms.ComboBox
        Me.numForecastDays = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.btnSelectNone = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cbAPU = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.cbProp1 = New System.Windows.Forms.CheckBox
        Me.cbProp2 = New System.Windows.Forms.CheckBox
        Me.cbProp3 = New System.Windows.Forms.CheckBox
        Me.cbProp4 = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cbEng1 = New System.Windows.Forms.CheckBox
        Me.cbEng2 = New System.Windows.Forms.CheckBox
        Me.cbEng3 = New System.Windows.Forms.CheckBox
        Me.cbEng4 = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.cbAirframe = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnView = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numForecastDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Report Style"
        '
        'radioSortBySerialNum
        '
        Me.radioSortBySerialNum.AutoSize = True
        Me.radioSortBySerialNum.Location = New System.Drawing.Point(36, 126)
        Me.radioSortBySerialNum.Name = "radioSortBySerialNum"
        Me.radioSortBySerialNum.Size = New System.Drawing.Size(91, 17)
        Me.radioSortBySerialNum.TabIndex = 4
        Me.radioSortBySerialNum.Text = "Serial Number"
        Me.radioSortBySerialNum.UseVisualStyleBackColor = True
        '
        'radioSortByProjectedDate
        '
        Me.radioSortByProjectedDate.AutoSize = True
        Me.radioSortByProjectedDate.Location = New System.Drawing.Point(180, 30)
        Me.radioSortByProjectedDate.Name = "radioSortByProjectedDate"
        Me.radioSortByProjectedDate.Size = New System.Drawing.Size(96, 17)
        Me.radioSortByProjectedDate.TabIndex = 6
        Me.radioSortByProjectedDate.Text = "Projected Date"
        Me.radioSortByProjectedDate.UseVisualStyleBackColor = True
        '
        'radioSortByPartNum
        '
        Me.radioSortByPartNum.AutoSize = True
        Me.radioSortByPartNum.Location = New System.Drawing.Point(36, 102)
        Me.radioSortByPartNum.Name = "radioSortByPartNum"
        Me.radioSortByPartNum.Size = New System.Drawing.Size(111, 17)
        Me.radioSortByPartNum.TabIndex = 3
        Me.radioSortByPartNum.Text = "Assy/Part Number"
        Me.radioSortByPartNum.UseVisualStyleBackColor = True
        '
        'radioSortByATA
        '
        Me.radioSortByATA.AutoSize = True
        Me.radioSortByATA.Location = New System.Drawing.Point(36, 78)
        Me.radioSortByATA.Name = "radioSortByATA"
        Me.radioSortByATA.Size = New System.Drawing.Size(74, 17)
        Me.radioSortByATA.TabIndex = 2
        Me.radioSortByATA.Text = "ATA Code"
        Me.radioSortByATA.UseVisualStyleBackColor = True
        '
        'radioSortByType
        '
        Me.radioSortByType.AutoSize = True
        Me.radioSortByType.Location = New System.Drawing.Point(36, 54)
        Me.radioSortByType.Name = "radioSortByType"
        Me.radioSortByType.Size = New System.Drawing.Size(49, 17)
        Me.radioSortByType.TabIndex = 1
        Me.radioSortByType.Text = "Type"
        Me.radioSortByType.UseVisualStyleBackColor = True
        '
        'radioSortByDesc
        '
        Me.radioSortByDesc.AutoSize = True
        Me.radioSortByDesc.Checked = True
        Me.radioSortByDesc.Location = New System.Drawing.Point(36, 30)
        Me.radioSortByDesc.Name = "radioSortByDesc"
        Me.radioSortByDesc.Size = New System.Drawing.Size(101, 17)
        Me.radioSortByDesc.TabIndex = 0
        Me.radioSortByDesc.TabStop = True
        Me.radioSortByDesc.Text = "Item Description"
        Me.radioSortByDesc.UseVisualStyleBackColor = True
        '
        'radioSortDescending
        '
        Me.radioSortDescending.AutoSize = True
        Me.radioSortDescending.Location = New System.Drawing.Point(90, 19)
        Me.radioSortDescending.Name = "radioSortDescending"
        Me.radioSortDescending.Size = New System.Drawing.Size(82, 17)
        Me.radioSortDescending.TabIndex = 1
        Me.radioSortDescending.Text = "Descending"
        Me.radioSortDescending.UseVisualStyleBackColor = True
        '
        'radioSortAscending
        '
        Me.radioSortAscending.AutoSize = True
        Me.radioSortAscending.Checked = True
        Me.radioSortAscending.Location = New System.Drawing.Point(9, 19)
        Me.radioSortAscending.Name = "radioSortAscending"
        Me.radioSortAscending.Size = New System.Drawing.Size(75, 17)
        Me.radioSortAscending.TabIndex = 0
        Me.radioSortAscending.TabStop = True
        Me.radioSortAscending.Text = "Ascending"
        Me.radioSortAscending.UseVisualStyleBackColor = True
        '
        'radioSectionsSeparately
        '
        Me.radioSectionsSeparately.AutoSize = True
        Me.radioSectionsSeparately.Location = New System.Drawing.Point(180, 19)
        Me.radioSectionsSeparately.Name = "radioSectionsSeparately"
        Me.radioSectionsSeparately.Size = New System.Drawing.Size(143, 17)
        Me.radioSectionsSeparately.TabIndex = 1
        Me.radioSectionsSeparately.Text = "Print Sections Separately"
        Me.radioSectionsSeparately.UseVisualStyleBackColor = True
        '
        'radioSectionsTogether
        '
        Me.radioSectionsTogether.AutoSize = True
        Me.radioSectionsTogether.Checked = True
        Me.radioSectionsTogether.Location = New System.Drawing.Point(6, 19)
        Me.radioSectionsTogether.Name = "radioSectionsTogether"
        Me.radioSectionsTogether.Size = New System.Drawing.Size(150, 17)
        Me.radioSectionsTogether.TabIndex = 0
        Me.radioSectionsTogether.TabStop = True
        Me.radioSectionsTogether.Text = "Print All Sections Together"
        Me.radioSectionsTogether.UseVisualStyleBackColor = True
        '
        'radioSortByDaysRemaining
        '
        Me.radioSortByDaysRemaining.AutoSize = True
        Me.radioSortByDaysRemaining.Location = New System.Drawing.Point(180, 54)
        Me.radioSortByDaysRemaining.Name = "radioSortByDaysRemaining"
        Me.radioSortByDaysRemaining.Size = New System.Drawing.Size(102, 17)
        Me.radioSortByDaysRemaining.TabIndex = 7
        Me.radioSortByDaysRemaining.Text = "Days Remaining"
        Me.radioSortByDaysRemaining.UseVisualStyleBackColor = True
        '
        'radioSortByTrackedBy
        '
        Me.radioSortByTrackedBy.AutoSize = True
        Me.radioSortByTrackedBy.Location = New System.Drawing.Point(36, 149)
        Me.radioSortByTrackedBy.Name = "radioSortByTrackedBy"
        Me.radioSortByTrackedBy.Size = New System.Drawing.Size(80, 17)
        Me.radioSortByTrackedBy.TabIndex = 5
        Me.radioSortByTrackedBy.Text = "Tracked By"
        Me.radioSortByTrackedBy.UseVisualStyleBackColor = True
        '
        'radioSortByLocation
        '
        Me.radioSortByLocation.AutoSize = True
        Me.radioSortByLocation.Location = New System.Drawing.Point(180, 78)
        Me.radioSortByLocation.Name = "radioSortByLocation"
        Me.radioSortByLocation.Size = New System.Drawing.Size(66, 17)
        Me.radioSortByLocation.TabIndex = 8
        Me.radioSortByLocation.Text = "Location"
        Me.radioSortByLocation.UseVisualStyleBackColor = True
        '
        'radioSortByComments
        '
        Me.radioSortByComments.AutoSize = True
        Me.radioSortByComments.Location = New System.Drawing.Point(180, 102)
        Me.radioSortByComments.Name = "radioSortByComments"
        Me.radioSortByComments.Size = New System.Drawing.Size(74, 17)
        Me.radioSortByComments.TabIndex = 9
        Me.radioSortByComments.Text = "Comments"
        Me.radioSortByComments.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(203, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 31)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Days of Forecast"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radioSectionsSeparately)
        Me.GroupBox1.Controls.Add(Me.radioSectionsTogether)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(327, 50)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Arranged By"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.radioSortDescending)
        Me.GroupBox2.Controls.Add(Me.radioSortAscending)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 95)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 56)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sort Order"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(114, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "(Z to A)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "(A to Z)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.radioSortByLineNum)
        Me.GroupBox3.Controls.Add(Me.radioSortByDaysRemaining)
        Me.GroupBox3.Controls.Add(Me.radioSortByProjectedDate)
        Me.GroupBox3.Controls.Add(Me.radioSortByTrackedBy)
        Me.GroupBox3.Controls.Add(Me.radioSortByLocation)
        Me.GroupBox3.Controls.Add(Me.radioSortByComments)
        Me.GroupBox3.Controls.Add(Me.radioSortByATA)
        Me.GroupBox3.Controls.Add(Me.radioSortBySerialNum)
        Me.GroupBox3.Controls.Add(Me.radioSortByDesc)
        Me.GroupBox3.Controls.Add(Me.radioSortByPartNum)
        Me.GroupBox3.Controls.Add(Me.radioSortByType)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 157)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(327, 186)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sorted By"
        '
        'radioSortByLineNum
        '
        Me.radioSortByLineNum.AutoSize = True
        Me.radioSortByLineNum.Location = New System.Drawing.Point(180, 126)
        Me.radioSortByLineNum.Name = "radioSortByLineNum"
        Me.radioSortByLineNum.Size = New System.Drawing.Size(85, 17)
        Me.radioSortByLineNum.TabIndex = 10
        Me.radioSortByLineNum.TabStop = True
        Me.radioSortByLineNum.Text = "Line Number"
        Me.radioSortByLineNum.UseVisualStyleBackColor = True
        '
        'comboReportStyle
        '
        Me.comboReportStyle.DropDownHeight = 160
        Me.comboReportStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboReportStyle.FormattingEnabled = True
        Me.comboReportStyle.IntegralHeight = False
        Me.comboReportStyle.Items.AddRange(New Object() {"Due List Style Report", "Due List w/ Sig", "Summary Listing", "Status Report", "Detail Report", "On Condition Report", "-------", "Set Custom Reports..."})
        Me.comboReportStyle.Location = New System.Drawing.Point(113, 10)
        Me.comboReportStyle.Name = "comboReportStyle"
        Me.comboReportStyle.Size = New System.Drawing.Size(222, 21)
        Me.comboReportStyle.TabIndex = 0
        '
        'numForecastDays
        '
        Me.numForecastDays.Location = New System.Drawing.Point(263, 106)
        Me.numForecastDays.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numForecastDays.Name = "numForecastDays"
        Me.numForecastDays.Size = New System.Drawing.Size(72, 20)
        Me.numForecastDays.TabIndex = 1
        Me.numForecastDays.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        Me.GroupBox4.Location = New System.Drawing.Point(345, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(272, 311)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Report Includes"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.btnSelectNone)
        Me.GroupBox10.Controls.Add(Me.btnSelectAll)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.GroupBox8)
        Me.GroupBox10.Controls.Add(Me.GroupBox9)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 29)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(260, 270)
        Me.GroupBox10.TabIndex = 25
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Select Sections"
        '
        'btnSelectNone
        '
        Me.btnSelectNone.Location = New System.Drawing.Point(133, 235)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectNone.TabIndex = 1
        Me.btnSelectNone.Text = "Select &None"
        Me.btnSelectNone.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(52, 235)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 0
        Me.btnSelectAll.Text = "Select &All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.cbAPU)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 189)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(248, 36)
        Me.GroupBox12.TabIndex = 27
        Me.GroupBox12.TabStop = False
        '
        'cbAPU
        '
        Me.cbAPU.AutoSize = True
        Me.cbAPU.BackColor = System.Drawing.SystemColors.Control
        Me.cbAPU.Location = New System.Drawing.Point(7, 13)
        Me.cbAPU.Name = "cbAPU"
        Me.cbAPU.Size = New System.Drawing.Size(48, 17)
        Me.cbAPU.TabIndex = 0
        Me.cbAPU.Text = "APU"
        Me.cbAPU.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.cbProp1)
        Me.GroupBox11.Controls.Add(Me.cbProp2)
        Me.GroupBox11.Controls.Add(Me.cbProp3)
        Me.GroupBox11.Controls.Add(Me.cbProp4)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 123)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(248, 65)
        Me.GroupBox11.TabIndex = 26
        Me.GroupBox11.TabStop = False
        '
        'cbProp1
        '
        Me.cbProp1.AutoSize = True
        Me.cbProp1.BackColor = System.Drawing.SystemColors.Control
        Me.cbProp1.Location = New System.Drawing.Point(7, 14)
        Me.cbProp1.Name = "cbProp1"
        Me.cbProp1.Size = New System.Drawing.Size(57, 17)
        Me.cbProp1.TabIndex = 0
        Me.cbProp1.Text = "Prop 1"
        Me.cbProp1.UseVisualStyleBackColor = False
        '
        'cbProp2
        '
        Me.cbProp2.AutoSize = True
        Me.cbProp2.BackColor = System.Drawing.SystemColors.Control
        Me.cbProp2.Location = New System.Drawing.Point(7, 37)
        Me.cbProp2.Name = "cbProp2"
        Me.cbProp2.Size = New System.Drawing.Size(57, 17)
        Me.cbProp2.TabIndex = 2
        Me.cbProp2.Text = "Prop 2"
        Me.cbProp2.UseVisualStyleBackColor = False
        '
        'cbProp3
        '
        Me.cbProp3.AutoSize = True
        Me.cbProp3.BackColor = System.Drawing.SystemColors.Control
        Me.cbProp3.Location = New System.Drawing.Point(123, 14)
        Me.cbProp3.Name = "cbProp3"
        Me.cbProp3.Size = New System.Drawing.Size(57, 17)
        Me.cbProp3.TabIndex = 1
        Me.cbProp3.Text = "Prop 3"
        Me.cbProp3.UseVisualStyleBackColor = False
        '
        'cbProp4
        '
        Me.cbProp4.AutoSize = True
        Me.cbProp4.BackColor = System.Drawing.SystemColors.Control
        Me.cbProp4.Location = New System.Drawing.Point(123, 37)
        Me.cbProp4.Name = "cbProp4"
        Me.cbProp4.Size = New System.Drawing.Size(57, 17)
        Me.cbProp4.TabIndex = 3
        Me.cbProp4.Text = "Prop 4"
        Me.cbProp4.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.cbEng1)
        Me.GroupBox8.Controls.Add(Me.cbEng2)
        Me.GroupBox8.Controls.Add(Me.cbEng3)
        Me.GroupBox8.Controls.Add(Me.cbEng4)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 55)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(248, 65)
        Me.GroupBox8.TabIndex = 25
        Me.GroupBox8.TabStop = False
        '
        'cbEng1
        '
        Me.cbEng1.AutoSize = True
        Me.cbEng1.BackColor = System.Drawing.SystemColors.Control
        Me.cbEng1.Location = New System.Drawing.Point(7, 14)
        Me.cbEng1.Name = "cbEng1"
        Me.cbEng1.Size = New System.Drawing.Size(54, 17)
        Me.cbEng1.TabIndex = 0
        Me.cbEng1.Text = "Eng 1"
        Me.cbEng1.UseVisualStyleBackColor = False
        '
        'cbEng2
        '
        Me.cbEng2.AutoSize = True
        Me.cbEng2.BackColor = System.Drawing.SystemColors.Control
        Me.cbEng2.Location = New System.Drawing.Point(7, 37)
        Me.cbEng2.Name = "cbEng2"
        Me.cbEng2.Size = New System.Drawing.Size(54, 17)
        Me.cbEng2.TabIndex = 2
        Me.cbEng2.Text = "Eng 2"
        Me.cbEng2.UseVisualStyleBackColor = False
        '
        'cbEng3
        '
        Me.cbEng3.AutoSize = True
        Me.cbEng3.BackColor = System.Drawing.SystemColors.Control
        Me.cbEng3.Location = New System.Drawing.Point(123, 14)
        Me.cbEng3.Name = "cbEng3"
        Me.cbEng3.Size = New System.Drawing.Size(54, 17)
        Me.cbEng3.TabIndex = 1
        Me.cbEng3.Text = "Eng 3"
        Me.cbEng3.UseVisualStyleBackColor = False
        '
        'cbEng4
        '
        Me.cbEng4.AutoSize = True
        Me.cbEng4.BackColor = System.Drawing.SystemColors.Control
        Me.cbEng4.Location = New System.Drawing.Point(123, 37)
        Me.cbEng4.Name = "cbEng4"
        Me.cbEng4.Size = New System.Drawing.Size(54, 17)
        Me.cbEng4.TabIndex = 3
        Me.cbEng4.Text = "Eng 4"
        Me.cbEng4.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.cbAirframe)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(248, 36)
        Me.GroupBox9.TabIndex = 25
        Me.GroupBox9.TabStop = False
        '
        'cbAirframe
        '
        Me.cbAirframe.AutoSize = True
        Me.cbAirframe.BackColor = System.Drawing.SystemColors.Control
        Me.cbAirframe.Checked = True
        Me.cbAirframe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAirframe.Location = New System.Drawing.Point(7, 13)
        Me.cbAirframe.Name = "cbAirframe"
        Me.cbAirframe.Size = New System.Drawing.Size(64, 17)
        Me.cbAirframe.TabIndex = 0
        Me.cbAirframe.Text = "Airframe"
        Me.cbAirframe.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(542, 328)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Location = New System.Drawing.Point(461, 328)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(75, 23)
        Me.btnView.TabIndex = 2
        Me.btnView.Text = "View..."
        Me.btnView.UseVisualStyleBackColor = True
        '
        'ReportBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 359)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.numForecastDays)
        Me.Controls.Add(Me.comboReportStyle)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Builder"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numForecastDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radioSortBySerialNum As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByProjectedDate As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByPartNum As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByATA As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByType As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByDesc As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortDescending As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortAscending As System.Windows.Forms.RadioButton
    Friend WithEvents radioSectionsSeparately As System.Windows.Forms.RadioButton
    Friend WithEvents radioSectionsTogether As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByDaysRemaining As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByTrackedBy As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radioSortByComments As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents comboReportStyle As System.Windows.Forms.ComboBox
    Friend WithEvents numForecastDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cbProp1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbProp2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbProp3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbProp4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cbEng1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbEng2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbEng3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbEng4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAirframe As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAPU As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radioSortByLineNum As System.Windows.Forms.RadioButton
End Class
