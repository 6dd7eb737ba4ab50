Partial Class ZalvoNia
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalvoNia))
        '
        'edEng2AvgHoursDay
        '
        Me.edEng2AvgHoursDay.MaxLength = 6
        Me.edEng2AvgHoursDay.Name = "edEng2AvgHoursDay"
        Me.edEng2AvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng2AvgHoursDay.TabIndex = 2
        Me.edEng2AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(21, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(62, 13)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Total Hours"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(2, 18)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(81, 13)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Avg Hours/Day"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnEng2AddModel)
        Me.GroupBox6.Controls.Add(Me.btnEng2AddMfg)
        Me.GroupBox6.Controls.Add(Me.cbEng2Model)
        Me.GroupBox6.Controls.Add(Me.cbEng2Mfg)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Location = New System.Drawing.Point(285, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(355, 71)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        '
        'btnEng2AddModel
        '
        Me.btnEng2AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng2AddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnEng2AddModel.Name = "btnEng2AddModel"
        Me.btnEng2AddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnEng2AddModel.TabIndex = 8
        Me.btnEng2AddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng2AddModel, "Add Custom Model")
        Me.btnEng2AddModel.UseVisualStyleBackColor = True
        '
        'btnEng2AddMfg
        '
        Me.btnEng2AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng2AddMfg.Location = New System.Drawing.Point(328, 13)
        Me.btnEng2AddMfg.Name = "btnEng2AddMfg"
        Me.btnEng2AddMfg.Size = New System.Drawing.Size(22, 23)
        Me.btnEng2AddMfg.TabIndex = 7
        Me.btnEng2AddMfg.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng2AddMfg, "Add Custom Manufacturer")
        Me.btnEng2AddMfg.UseVisualStyleBackColor = True
        '
        'cbEng2Model
        '
        Me.cbEng2Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng2Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng2Model.FormattingEnabled = True
        Me.cbEng2Model.Location = New System.Drawing.Point(83, 40)
        Me.cbEng2Model.Name = "cbEng2Model"
        Me.cbEng2Model.Size = New System.Drawing.Size(242, 21)
        Me.cbEng2Model.TabIndex = 6
        '
        'cbEng2Mfg
        '
        Me.cbEng2Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng2Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng2Mfg.FormattingEnabled = True
        Me.cbEng2Mfg.Location = New System.Drawing.Point(83, 15)
        Me.cbEng2Mfg.Name = "cbEng2Mfg"
        Me.cbEng2Mfg.Size = New System.Drawing.Size(242, 21)
        Me.cbEng2Mfg.TabIndex = 5
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(42, 43)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(36, 13)
        Me.Label49.TabIndex = 1
        Me.Label49.Text = "Model"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(10, 18)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(70, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Manufacturer"
        '
        'imgEng2
        '
        Me.imgEng2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng2.Location = New System.Drawing.Point(7, 6)
        Me.imgEng2.Name = "imgEng2"
        Me.imgEng2.Size = New System.Drawing.Size(211, 126)
        Me.imgEng2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng2.TabIndex = 50
        Me.imgEng2.TabStop = False
        '
        'DetailEng3TabPage
        '
        Me.DetailEng3TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailEng3TabPage.Controls.Add(Me.GroupBox33)
        Me.DetailEng3TabPage.Controls.Add(Me.btnEng3DeleteItem)
        Me.DetailEng3TabPage.Controls.Add(Me.btnEng3EditItem)
        Me.DetailEng3TabPage.Controls.Add(Me.btnEng3AddItem)
        Me.DetailEng3TabPage.Controls.Add(Me.Eng3DetailListView)
        Me.DetailEng3TabPage.Controls.Add(Me.edEng3HourMeter)
        Me.DetailEng3TabPage.Controls.Add(Me.edEng3SerialNum)
        Me.DetailEng3TabPage.Controls.Add(Me.Label51)
        Me.DetailEng3TabPage.Controls.Add(Me.Label53)
        Me.DetailEng3TabPage.Controls.Add(Me.GroupBox7)
        Me.DetailEng3TabPage.Controls.Add(Me.GroupBox8)
        Me.DetailEng3TabPage.Controls.Add(Me.GroupBox9)
        Me.DetailEng3TabPage.Controls.Add(Me.imgEng3)
        Me.DetailEng3TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailEng3TabPage.Name = "DetailEng3TabPage"
        Me.DetailEng3TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailEng3TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailEng3TabPage.TabIndex = 3
        Me.DetailEng3TabPage.Text = "Eng3"
        '
        'GroupBox33
        '
        Me.GroupBox33.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox33.Controls.Add(Me.PictureBox10)
        Me.GroupBox33.Controls.Add(Me.PictureBox11)
        Me.GroupBox33.Controls.Add(Me.PictureBox12)
        Me.GroupBox33.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox33.TabIndex = 55
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Legend"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 4
        Me.PictureBox10.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox10, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicat" & _
                "es action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox10, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicat" & _
                "es action is needed.")
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 2
        Me.PictureBox11.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox11, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox11, "Flight Status item which will appear on the Flight Status report.")
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 1
        Me.PictureBox12.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox12, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to" & _
                " draw attention to it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox12, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to" & _
                " draw attention to it.")
        '
        'btnEng3DeleteItem
        '
        Me.btnEng3DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng3DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng3DeleteItem.Enabled = False
        Me.btnEng3DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng3DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnEng3DeleteItem.Name = "btnEng3DeleteItem"
        Me.btnEng3DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng3DeleteItem.TabIndex = 54
        Me.btnEng3DeleteItem.Text = "Delete Selected Item"
        Me.btnEng3DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng3DeleteItem.UseVisualStyleBackColor = False
        '
        'btnEng3EditItem
        '
        Me.btnEng3EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng3EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng3EditItem.Enabled = False
        Me.btnEng3EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng3EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnEng3EditItem.Name = "btnEng3EditItem"
        Me.btnEng3EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng3EditItem.TabIndex = 53
        Me.btnEng3EditItem.Text = "Edit Selected Item"
        Me.btnEng3EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng3EditItem.UseVisualStyleBackColor = False
        '
        'btnEng3AddItem
        '
        Me.btnEng3AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng3AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng3AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng3AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnEng3AddItem.Name = "btnEng3AddItem"
        Me.btnEng3AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng3AddItem.TabIndex = 52
        Me.btnEng3AddItem.Text = "Add New Item"
        Me.btnEng3AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng3AddItem.UseVisualStyleBackColor = False
        '
        'Eng3DetailListView
        '
        Me.Eng3DetailListView.AllowDrop = True
        Me.Eng3DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Eng3DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.ePermanent
        Me.Eng3DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Eng3DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Eng3DetailListView.ColorRows = True
        Me.Eng3DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader105, Me.ColumnHeader107, Me.ColumnHeader106, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47})
        Me.Eng3DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Eng3DetailListView.FullRowSelect = True
        Me.Eng3DetailListView.gCurrCursor = Nothing
        Me.Eng3DetailListView.gCursorVisible = True
        Me.Eng3DetailListView.GridLines = True
        Me.Eng3DetailListView.HideSelection = False
        Me.Eng3DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Eng3DetailListView.MatchFont = True
        Me.Eng3DetailListView.Name = "Eng3DetailListView"
        Me.Eng3DetailListView.OwnerDraw = True
        Me.Eng3DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Eng3DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Eng3DetailListView.TabIndex = 51
        Me.Eng3DetailListView.UseCompatibleStateImageBehavior = False
        Me.Eng3DetailListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader105
        '
        Me.ColumnHeader105.Text = ""
        Me.ColumnHeader105.Width = 30
        '
        'ColumnHeader107
        '
        Me.ColumnHeader107.Text = ""
        Me.ColumnHeader107.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader107.Width = 30
        '
        'ColumnHeader106
        '
        Me.ColumnHeader106.Text = ""
        Me.ColumnHeader106.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader106.Width = 30
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "#"
        Me.ColumnHeader40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader40.Width = 50
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Item"
        Me.ColumnHeader41.Width = 190
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Type"
        Me.ColumnHeader42.Width = 50
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "ATA"
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Location"
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Assy P/N"
        Me.ColumnHeader45.Width = 65
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Serial #"
        Me.ColumnHeader46.Width = 65
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Notes"
        Me.ColumnHeader47.Width = 220
        '
        'edEng3HourMeter
        '
        Me.edEng3HourMeter.BackColor = System.Drawing.Color.Black
        Me.edEng3HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edEng3HourMeter.ForeColor = System.Drawing.Color.White
        Me.edEng3HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edEng3HourMeter.Name = "edEng3HourMeter"
        Me.edEng3HourMeter.ReadOnly = True
        Me.edEng3HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edEng3HourMeter.TabIndex = 49
        Me.edEng3HourMeter.TabStop = False
        Me.edEng3HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edEng3SerialNum
        '
        Me.edEng3SerialNum.BackColor = System.Drawing.Color.White
        Me.edEng3SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edEng3SerialNum.MaxLength = 50
        Me.edEng3SerialNum.Name = "edEng3SerialNum"
        Me.edEng3SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edEng3SerialNum.TabIndex = 47
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(486, 153)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(60, 13)
        Me.Label51.TabIndex = 46
        Me.Label51.Text = "Hour Meter"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(25, 136)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(43, 13)
        Me.Label53.TabIndex = 44
        Me.Label53.Text = "Serial #"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnEng3AddCycles)
        Me.GroupBox7.Controls.Add(Me.edEng3TotalCycles)
        Me.GroupBox7.Controls.Add(Me.edEng3AvgCyclesDay)
        Me.GroupBox7.Controls.Add(Me.Label54)
        Me.GroupBox7.Controls.Add(Me.Label55)
        Me.GroupBox7.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox7.TabIndex = 43
        Me.GroupBox7.TabStop = False
        '
        'btnEng3AddCycles
        '
        Me.btnEng3AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng3AddCycles.Location = New System.Drawing.Point(148, 14)
        Me.btnEng3AddCycles.Name = "btnEng3AddCycles"
        Me.btnEng3AddCycles.Size = New System.Drawing.Size(45, 40)
        Me.btnEng3AddCycles.TabIndex = 27
        Me.btnEng3AddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnEng3AddCycles, "Add Cycles")
        Me.btnEng3AddCycles.UseVisualStyleBackColor = True
        '
        'edEng3TotalCycles
        '
        Me.edEng3TotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edEng3TotalCycles.Location = New System.Drawing.Point(88, 38)
        Me.edEng3TotalCycles.Name = "edEng3TotalCycles"
        Me.edEng3TotalCycles.ReadOnly = True
        Me.edEng3TotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edEng3TotalCycles.TabIndex = 3
        Me.edEng3TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edEng3AvgCyclesDay
        '
        Me.edEng3AvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edEng3AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
        Me.edEng3AvgCyclesDay.MaxLength = 10
        Me.edEng3AvgCyclesDay.Name = "edEng3AvgCyclesDay"
        Me.edEng3AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng3AvgCyclesDay.TabIndex = 2
        Me.edEng3AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(23, 41)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Total Cycles"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(4, 18)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(84, 13)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "Avg Cycles/Day"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnEng3AddHours)
        Me.GroupBox8.Controls.Add(Me.edEng3TotalHours)
        Me.GroupBox8.Controls.Add(Me.edEng3AvgHoursDay)
        Me.GroupBox8.Controls.Add(Me.Label56)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Location = New System.Drawing.Point(285, 78)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(195, 67)
        Me.GroupBox8.TabIndex = 42
        Me.GroupBox8.TabStop = False
        '
        'btnEng3AddHours
        '
        Me.btnEng3AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng3AddHours.Location = New System.Drawing.Point(145, 15)
        Me.btnEng3AddHours.Name = "btnEng3AddHours"
        Me.btnEng3AddHours.Size = New System.Drawing.Size(45, 40)
        Me.btnEng3AddHours.TabIndex = 26
        Me.btnEng3AddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnEng3AddHours, "Add Hours")
        Me.btnEng3AddHours.UseVisualStyleBackColor = True
        '
        'edEng3TotalHours
        '
        Me.edEng3TotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edEng3TotalHours.Location = New System.Drawing.Point(85, 38)
        Me.edEng3TotalHours.Name = "edEng3TotalHours"
        Me.edEng3TotalHours.ReadOnly = True
        Me.edEng3TotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edEng3TotalHours.TabIndex = 3
        Me.edEng3TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edEng3AvgHoursDay
        '
        Me.edEng3AvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edEng3AvgHoursDay.Location = New System.Drawing.Point(85, 15)
        Me.edEng3AvgHoursDay.MaxLength = 6
        Me.edEng3AvgHoursDay.Name = "edEng3AvgHoursDay"
        Me.edEng3AvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng3AvgHoursDay.TabIndex = 2
        Me.edEng3AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(21, 41)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(62, 13)
        Me.Label56.TabIndex = 1
        Me.Label56.Text = "Total Hours"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(2, 18)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(81, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Avg Hours/Day"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnEng3AddModel)
        Me.GroupBox9.Controls.Add(Me.btnEng3AddMfg)
        Me.GroupBox9.Controls.Add(Me.cbEng3Model)
        Me.GroupBox9.Controls.Add(Me.cbEng3Mfg)
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.Label59)
        Me.GroupBox9.Location = New System.Drawing.Point(285, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(355, 71)
        Me.GroupBox9.TabIndex = 41
        Me.GroupBox9.TabStop = False
        '
        'btnEng3AddModel
        '
        Me.btnEng3AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng3AddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnEng3AddModel.Name = "btnEng3AddModel"
        Me.btnEng3AddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnEng3AddModel.TabIndex = 8
        Me.btnEng3AddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng3AddModel, "Add Custom Model")
        Me.btnEng3AddModel.UseVisualStyleBackColor = True
        '
        'btnEng3AddMfg
        '
        Me.btnEng3AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng3AddMfg.Location = New System.Drawing.Point(328, 13)
        Me.btnEng3AddMfg.Name = "btnEng3AddMfg"
        Me.btnEng3AddMfg.Size = New System.Drawing.Size(22, 23)
        Me.btnEng3AddMfg.TabIndex = 7
        Me.btnEng3AddMfg.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng3AddMfg, "Add Custom Manufacturer")
        Me.btnEng3AddMfg.UseVisualStyleBackColor = True
        '
        'cbEng3Model
        '
        Me.cbEng3Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng3Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng3Model.FormattingEnabled = True
        Me.cbEng3Model.Location = New System.Drawing.Point(83, 40)
        Me.cbEng3Model.Name = "cbEng3Model"
        Me.cbEng3Model.Size = New System.Drawing.Size(242, 21)
        Me.cbEng3Model.TabIndex = 6
        '
        'cbEng3Mfg
        '
        Me.cbEng3Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng3Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng3Mfg.FormattingEnabled = True
        Me.cbEng3Mfg.Location = New System.Drawing.Point(83, 15)
        Me.cbEng3Mfg.Name = "cbEng3Mfg"
        Me.cbEng3Mfg.Size = New System.Drawing.Size(242, 21)
        Me.cbEng3Mfg.TabIndex = 5
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(42, 43)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 13)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Model"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(10, 18)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(70, 13)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Manufacturer"
        '
        'imgEng3
        '
        Me.imgEng3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng3.Location = New System.Drawing.Point(7, 6)
        Me.imgEng3.Name = "imgEng3"
        Me.imgEng3.Size = New System.Drawing.Size(211, 126)
        Me.imgEng3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng3.TabIndex = 50
        Me.imgEng3.TabStop = False
        '
        'DetailEng4TabPage
        '
        Me.DetailEng4TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailEng4TabPage.Controls.Add(Me.GroupBox34)
        Me.DetailEng4TabPage.Controls.Add(Me.btnEng4DeleteItem)
        Me.DetailEng4TabPage.Controls.Add(Me.btnEng4EditItem)
        Me.DetailEng4TabPage.Controls.Add(Me.btnEng4AddItem)
        Me.DetailEng4TabPage.Controls.Add(Me.Eng4DetailListView)
        Me.DetailEng4TabPage.Controls.Add(Me.edEng4HourMeter)
        Me.DetailEng4TabPage.Controls.Add(Me.edEng4SerialNum)
        Me.DetailEng4TabPage.Controls.Add(Me.Label60)
        Me.DetailEng4TabPage.Controls.Add(Me.Label62)
        Me.DetailEng4TabPage.Controls.Add(Me.GroupBox10)
        Me.DetailEng4TabPage.Controls.Add(Me.GroupBox11)
        Me.DetailEng4TabPage.Controls.Add(Me.GroupBox12)
        Me.DetailEng4TabPage.Controls.Add(Me.imgEng4)
        Me.DetailEng4TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailEng4TabPage.Name = "DetailEng4TabPage"
        Me.DetailEng4TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailEng4TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailEng4TabPage.TabIndex = 4
        Me.DetailEng4TabPage.Text = "Eng4"
        '
        'GroupBox34
        '
        Me.GroupBox34.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox34.Controls.Add(Me.PictureBox13)
        Me.GroupBox34.Controls.Add(Me.PictureBox14)
        Me.GroupBox34.Controls.Add(Me.PictureBox15)
        Me.GroupBox34.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox34.TabIndex = 55
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Legend"
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 4
        Me.PictureBox13.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox13, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicat" & _
                "es action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox13, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicat" & _
                "es action is needed.")
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 2
        Me.PictureBox14.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox14, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox14, "Flight Status item which will appear on the Flight Status report.")
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 1
        Me.PictureBox15.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox15, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to" & _
                " draw attention to it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox15, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to" & _
                " draw attention to it.")
        '
        'btnEng4DeleteItem
        '
        Me.btnEng4DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng4DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng4DeleteItem.Enabled = False
        Me.btnEng4DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng4DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnEng4DeleteItem.Name = "btnEng4DeleteItem"
        Me.btnEng4DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng4DeleteItem.TabIndex = 54
        Me.btnEng4DeleteItem.Text = "Delete Selected Item"
        Me.btnEng4DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng4DeleteItem.UseVisualStyleBackColor = False
        '
        'btnEng4EditItem
        '
        Me.btnEng4EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng4EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng4EditItem.Enabled = False
        Me.btnEng4EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng4EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnEng4EditItem.Name = "btnEng4EditItem"
        Me.btnEng4EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng4EditItem.TabIndex = 53
        Me.btnEng4EditItem.Text = "Edit Selected Item"
        Me.btnEng4EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng4EditItem.UseVisualStyleBackColor = False
        '
        'btnEng4AddItem
        '
        Me.btnEng4AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng4AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng4AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng4AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnEng4AddItem.Name = "btnEng4AddItem"
        Me.btnEng4AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng4AddItem.TabIndex = 52
        Me.btnEng4AddItem.Text = "Add New Item"
        Me.btnEng4AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng4AddItem.UseVisualStyleBackColor = False
        '
        'Eng4DetailListView
        '
        Me.Eng4DetailListView.AllowDrop = True
        Me.Eng4DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Eng4DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.ePermanent
        Me.Eng4DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Eng4DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Eng4DetailListView.ColorRows = True
        Me.Eng4DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader108, Me.ColumnHeader110, Me.ColumnHeader109, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55})
        Me.Eng4DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Eng4DetailListView.FullRowSelect = True
        Me.Eng4DetailListView.gCurrCursor = Nothing
        Me.Eng4DetailListView.gCursorVisible = True
        Me.Eng4DetailListView.GridLines = True
        Me.Eng4DetailListView.HideSelection = False
        Me.Eng4DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Eng4DetailListView.MatchFont = True
        Me.Eng4DetailListView.Name = "Eng4DetailListView"
        Me.Eng4DetailListView.OwnerDraw = True
        Me.Eng4DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Eng4DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Eng4DetailListView.TabIndex = 51
        Me.Eng4DetailListView.UseCompatibleStateImageBehavior = False
        Me.Eng4DetailListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader108
        '
        Me.ColumnHeader108.Text = ""
        Me.ColumnHeader108.Width = 30
        '
        'ColumnHeader110
        '
        Me.ColumnHeader110.Text = ""
        Me.ColumnHeader110.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader110.Width = 30
        '
        'ColumnHeader109
        '
        Me.ColumnHeader109.Text = ""
        Me.ColumnHeader109.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader109.Width = 30
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "#"
        Me.ColumnHeader48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader48.Width = 50
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "Item"
        Me.ColumnHeader49.Width = 190
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "Type"
        Me.ColumnHeader50.Width = 50
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "ATA"
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "Location"
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "Assy P/N"
        Me.ColumnHeader53.Width = 65
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "Serial #"
        Me.ColumnHeader54.Width = 65
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "Notes"
        Me.ColumnHeader55.Width = 220
        '
        'edEng4HourMeter
        '
        Me.edEng4HourMeter.BackColor = System.Drawing.Color.Black
        Me.edEng4HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edEng4HourMeter.ForeColor = System.Drawing.Color.White
        Me.edEng4HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edEng4HourMeter.Name = "edEng4HourMeter"
        Me.edEng4HourMeter.ReadOnly = True
        Me.edEng4HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edEng4HourMeter.TabIndex = 49
        Me.edEng4HourMeter.TabStop = False
        Me.edEng4HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edEng4SerialNum
        '
        Me.edEng4SerialNum.BackColor = System.Drawing.Color.White
        Me.edEng4SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edEng4SerialNum.MaxLength = 50
        Me.edEng4SerialNum.Name = "edEng4SerialNum"
        Me.edEng4SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edEng4SerialNum.TabIndex = 47
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(486, 153)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(60, 13)
        Me.Label60.TabIndex = 46
        Me.Label60.Text = "Hour Meter"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(25, 136)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(43, 13)
        Me.Label62.TabIndex = 44
        Me.Label62.Text = "Serial #"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnEng4AddCycles)
        Me.GroupBox10.Controls.Add(Me.edEng4TotalCycles)
        Me.GroupBox10.Controls.Add(Me.edEng4AvgCyclesDay)
        Me.GroupBox10.Controls.Add(Me.Label63)
        Me.GroupBox10.Controls.Add(Me.Label64)
        Me.GroupBox10.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox10.TabIndex = 43
        Me.GroupBox10.TabStop = False
        '
        'btnEng4AddCycles
        '
        Me.btnEng4AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng4AddCycles.Location = New System.Drawing.Point(148, 14)
        Me.btnEng4AddCycles.Name = "btnEng4AddCycles"
        Me.btnEng4AddCycles.Size = New System.Drawing.Size(45, 40)
        Me.btnEng4AddCycles.TabIndex = 27
        Me.btnEng4AddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnEng4AddCycles, "Add Cycles")
        Me.btnEng4AddCycles.UseVisualStyleBackColor = True
        '
        'edEng4TotalCycles
        '
        Me.edEng4TotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edEng4TotalCycles.Location = New System.Drawing.Point(88, 38)
        Me.edEng4TotalCycles.Name = "edEng4TotalCycles"
        Me.edEng4TotalCycles.ReadOnly = True
        Me.edEng4TotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edEng4TotalCycles.TabIndex = 3
        Me.edEng4TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edEng4AvgCyclesDay
        '
        Me.edEng4AvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edEng4AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
        Me.edEng4AvgCyclesDay.MaxLength = 10
        Me.edEng4AvgCyclesDay.Name = "edEng4AvgCyclesDay"
        Me.edEng4AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng4AvgCyclesDay.TabIndex = 2
        Me.edEng4AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(23, 41)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(65, 13)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "Total Cycles"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(4, 18)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(84, 13)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Avg Cycles/Day"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.btnEng4AddHours)
        Me.GroupBox11.Controls.Add(Me.edEng4TotalHours)
        Me.GroupBox11.Controls.Add(Me.edEng4AvgHoursDay)
        Me.GroupBox11.Controls.Add(Me.Label65)
        Me.GroupBox11.Controls.Add(Me.Label66)
        Me.GroupBox11.Location = New System.Drawing.Point(285, 78)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(195, 67)
        Me.GroupBox11.TabIndex = 42
        Me.GroupBox11.TabStop = False
        '
        'btnEng4AddHours
        '
        Me.btnEng4AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng4AddHours.Location = New System.Drawing.Point(145, 15)
        Me.btnEng4AddHours.Name = "btnEng4AddHours"
        Me.btnEng4AddHours.Size = New System.Drawing.Size(45, 40)
        Me.btnEng4AddHours.TabIndex = 26
        Me.btnEng4AddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnEng4AddHours, "Add Hours")
        Me.btnEng4AddHours.UseVisualStyleBackColor = True
        '
        'edEng4TotalHours
        '
        Me.edEng4TotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edEng4TotalHours.Location = New System.Drawing.Point(85, 38)
        Me.edEng4TotalHours.Name = "edEng4TotalHours"
        Me.edEng4TotalHours.ReadOnly = True
        Me.edEng4TotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edEng4TotalHours.TabIndex = 3
        Me.edEng4TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edEng4AvgHoursDay
        '
        Me.edEng4AvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edEng4AvgHoursDay.Location = New System.Drawing.Point(85, 15)
        Me.edEng4AvgHoursDay.MaxLength = 6
        Me.edEng4AvgHoursDay.Name = "edEng4AvgHoursDay"
        Me.edEng4AvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng4AvgHoursDay.TabIndex = 2
        Me.edEng4AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(21, 41)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(62, 13)
        Me.Label65.TabIndex = 1
        Me.Label65.Text = "Total Hours"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(2, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(81, 13)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "Avg Hours/Day"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btnEng4AddModel)
        Me.GroupBox12.Controls.Add(Me.btnEng4AddMfg)
        Me.GroupBox12.Controls.Add(Me.cbEng4Model)
        Me.GroupBox12.Controls.Add(Me.cbEng4Mfg)
        Me.GroupBox12.Controls.Add(Me.Label67)
        Me.GroupBox12.Controls.Add(Me.Label68)
        Me.GroupBox12.Location = New System.Drawing.Point(285, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(355, 71)
        Me.GroupBox12.TabIndex = 41
        Me.GroupBox12.TabStop = False
        '
        'btnEng4AddModel
        '
        Me.btnEng4AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng4AddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnEng4AddModel.Name = "btnEng4AddModel"
        Me.btnEng4AddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnEng4AddModel.TabIndex = 8
        Me.btnEng4AddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng4AddModel, "Add Custom Model")
        Me.btnEng4AddModel.UseVisualStyleBackColor = True
        '
        'btnEng4AddMfg
        '
        Me.btnEng4AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng4AddMfg.Location = New System.Drawing.Point(328, 13)
        Me.btnEng4AddMfg.Name = "btnEng4AddMfg"
        Me.btnEng4AddMfg.Size = New System.Drawing.Size(22, 23)
        Me.btnEng4AddMfg.TabIndex = 7
        Me.btnEng4AddMfg.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng4AddMfg, "Add Custom Manufacturer")
        Me.btnEng4AddMfg.UseVisualStyleBackColor = True
        '
        'cbEng4Model
        '
        Me.cbEng4Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng4Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng4Model.FormattingEnabled = True
        Me.cbEng4Model.Location = New System.Drawing.Point(83, 40)
        Me.cbEng4Model.Name = "cbEng4Model"
        Me.cbEng4Model.Size = New System.Drawing.Size(242, 21)
        Me.cbEng4Model.TabIndex = 6
        '
        'cbEng4Mfg
        '
        Me.cbEng4Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng4Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng4Mfg.FormattingEnabled = True
        Me.cbEng4Mfg.Location = New System.Drawing.Point(83, 15)
        Me.cbEng4Mfg.Name = "cbEng4Mfg"
        Me.cbEng4Mfg.Size = New System.Drawing.Size(242, 21)
        Me.cbEng4Mfg.TabIndex = 5
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(42, 43)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(36, 13)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "Model"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(10, 18)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(70, 13)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "Manufacturer"
        '
        'imgEng4
        '
        Me.imgEng4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng4.Location = New System.Drawing.Point(7, 6)
        Me.imgEng4.Name = "imgEng4"
        Me.imgEng4.Size = New System.Drawing.Size(211, 126)
        Me.imgEng4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng4.TabIndex = 50
        Me.imgEng4.TabStop = False
        '
        'DetailProp1TabPage
        '
        Me.DetailProp1TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailProp1TabPage.Controls.Add(Me.GroupBox35)
        Me.DetailProp1TabPage.Controls.Add(Me.btnProp1DeleteItem)
        Me.DetailProp1TabPage.Controls.Add(Me.btnProp1EditItem)
        Me.DetailProp1TabPage.Controls.Add(Me.btnProp1AddItem)
        Me.DetailProp1TabPage.Controls.Add(Me.Prop1DetailListView)
        Me.DetailProp1TabPage.Controls.Add(Me.edProp1HourMeter)
        Me.DetailProp1TabPage.Controls.Add(Me.edProp1SerialNum)
        Me.DetailProp1TabPage.Controls.Add(Me.Label69)
        Me.DetailProp1TabPage.Controls.Add(Me.Label71)
        Me.DetailProp1TabPage.Controls.Add(Me.GroupBox13)
        Me.DetailProp1TabPage.Controls.Add(Me.GroupBox14)
        Me.DetailProp1TabPage.Controls.Add(Me.GroupBox15)
        Me.DetailProp1TabPage.Controls.Add(Me.imgProp1)
        Me.DetailProp1TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailProp1TabPage.Name = "DetailProp1TabPage"
        Me.DetailProp1TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailProp1TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailProp1TabPage.TabIndex = 5
        Me.DetailProp1TabPage.Text = "Prop1"
        '
        'GroupBox35
        '
        Me.GroupBox35.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox35.Controls.Add(Me.PictureBox16)
        Me.GroupBox35.Controls.Add(Me.PictureBox17)
        Me.GroupBox35.Controls.Add(Me.PictureBox18)
        Me.GroupBox35.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox35.TabIndex = 55
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Legend"
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 4
        Me.PictureBox16.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox16, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicat" & _
                "es action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox16, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicat" & _
                "es action is needed.")
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 2
        Me.PictureBox17.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox17, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox17, "Flight Status item which will appear on the Flight Status report.")
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
    End Sub

End Class
