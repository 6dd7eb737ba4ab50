Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalvoNia))
		Me.btnProp3AddCycles.Location = New System.Drawing.Point(148, 14)
		Me.btnProp3AddCycles.Name = "btnProp3AddCycles"
		Me.btnProp3AddCycles.Size = New System.Drawing.Size(45, 40)
		Me.btnProp3AddCycles.TabIndex = 27
		Me.btnProp3AddCycles.Text = "Add Cycles"
		Me.AirframeToolTip.SetToolTip(Me.btnProp3AddCycles, "Add Cycles")
		Me.btnProp3AddCycles.UseVisualStyleBackColor = True
		'
		'edProp3TotalCycles
		'
		Me.edProp3TotalCycles.BackColor = System.Drawing.SystemColors.Control
		Me.edProp3TotalCycles.Location = New System.Drawing.Point(88, 38)
		Me.edProp3TotalCycles.Name = "edProp3TotalCycles"
		Me.edProp3TotalCycles.ReadOnly = True
		Me.edProp3TotalCycles.Size = New System.Drawing.Size(55, 20)
		Me.edProp3TotalCycles.TabIndex = 3
		Me.edProp3TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edProp3AvgCyclesDay
		'
		Me.edProp3AvgCyclesDay.BackColor = System.Drawing.Color.White
		Me.edProp3AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
		Me.edProp3AvgCyclesDay.MaxLength = 10
		Me.edProp3AvgCyclesDay.Name = "edProp3AvgCyclesDay"
		Me.edProp3AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
		Me.edProp3AvgCyclesDay.TabIndex = 2
		Me.edProp3AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label90
		'
		Me.Label90.AutoSize = True
		Me.Label90.BackColor = System.Drawing.Color.Transparent
		Me.Label90.Location = New System.Drawing.Point(23, 41)
		Me.Label90.Name = "Label90"
		Me.Label90.Size = New System.Drawing.Size(65, 13)
		Me.Label90.TabIndex = 1
		Me.Label90.Text = "Total Cycles"
		'
		'Label91
		'
		Me.Label91.AutoSize = True
		Me.Label91.BackColor = System.Drawing.Color.Transparent
		Me.Label91.Location = New System.Drawing.Point(4, 18)
		Me.Label91.Name = "Label91"
		Me.Label91.Size = New System.Drawing.Size(84, 13)
		Me.Label91.TabIndex = 0
		Me.Label91.Text = "Avg Cycles/Day"
		'
		'GroupBox20
		'
		Me.GroupBox20.Controls.Add(Me.btnProp3AddHours)
		Me.GroupBox20.Controls.Add(Me.edProp3TotalHours)
		Me.GroupBox20.Controls.Add(Me.edProp3AvgHoursDay)
		Me.GroupBox20.Controls.Add(Me.Label92)
		Me.GroupBox20.Controls.Add(Me.Label93)
		Me.GroupBox20.Location = New System.Drawing.Point(285, 78)
		Me.GroupBox20.Name = "GroupBox20"
		Me.GroupBox20.Size = New System.Drawing.Size(195, 67)
		Me.GroupBox20.TabIndex = 42
		Me.GroupBox20.TabStop = False
		'
		'btnProp3AddHours
		'
		Me.btnProp3AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp3AddHours.Location = New System.Drawing.Point(145, 15)
		Me.btnProp3AddHours.Name = "btnProp3AddHours"
		Me.btnProp3AddHours.Size = New System.Drawing.Size(45, 40)
		Me.btnProp3AddHours.TabIndex = 26
		Me.btnProp3AddHours.Text = "Add Hours"
		Me.AirframeToolTip.SetToolTip(Me.btnProp3AddHours, "Add Hours")
		Me.btnProp3AddHours.UseVisualStyleBackColor = True
		'
		'edProp3TotalHours
		'
		Me.edProp3TotalHours.BackColor = System.Drawing.SystemColors.Control
		Me.edProp3TotalHours.Location = New System.Drawing.Point(85, 38)
		Me.edProp3TotalHours.Name = "edProp3TotalHours"
		Me.edProp3TotalHours.ReadOnly = True
		Me.edProp3TotalHours.Size = New System.Drawing.Size(55, 20)
		Me.edProp3TotalHours.TabIndex = 3
		Me.edProp3TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edProp3AvgHoursDay
		'
		Me.edProp3AvgHoursDay.BackColor = System.Drawing.Color.White
		Me.edProp3AvgHoursDay.Location = New System.Drawing.Point(85, 15)
		Me.edProp3AvgHoursDay.MaxLength = 6
		Me.edProp3AvgHoursDay.Name = "edProp3AvgHoursDay"
		Me.edProp3AvgHoursDay.Size = New System.Drawing.Size(55, 20)
		Me.edProp3AvgHoursDay.TabIndex = 2
		Me.edProp3AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label92
		'
		Me.Label92.AutoSize = True
		Me.Label92.BackColor = System.Drawing.Color.Transparent
		Me.Label92.Location = New System.Drawing.Point(21, 41)
		Me.Label92.Name = "Label92"
		Me.Label92.Size = New System.Drawing.Size(62, 13)
		Me.Label92.TabIndex = 1
		Me.Label92.Text = "Total Hours"
		'
		'Label93
		'
		Me.Label93.AutoSize = True
		Me.Label93.BackColor = System.Drawing.Color.Transparent
		Me.Label93.Location = New System.Drawing.Point(2, 18)
		Me.Label93.Name = "Label93"
		Me.Label93.Size = New System.Drawing.Size(81, 13)
		Me.Label93.TabIndex = 0
		Me.Label93.Text = "Avg Hours/Day"
		'
		'GroupBox21
		'
		Me.GroupBox21.Controls.Add(Me.btnProp3AddModel)
		Me.GroupBox21.Controls.Add(Me.btnProp3AddMfg)
		Me.GroupBox21.Controls.Add(Me.cbProp3Model)
		Me.GroupBox21.Controls.Add(Me.cbProp3Mfg)
		Me.GroupBox21.Controls.Add(Me.Label94)
		Me.GroupBox21.Controls.Add(Me.Label95)
		Me.GroupBox21.Location = New System.Drawing.Point(285, 6)
		Me.GroupBox21.Name = "GroupBox21"
		Me.GroupBox21.Size = New System.Drawing.Size(355, 71)
		Me.GroupBox21.TabIndex = 41
		Me.GroupBox21.TabStop = False
		'
		'btnProp3AddModel
		'
		Me.btnProp3AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp3AddModel.Location = New System.Drawing.Point(328, 38)
		Me.btnProp3AddModel.Name = "btnProp3AddModel"
		Me.btnProp3AddModel.Size = New System.Drawing.Size(22, 23)
		Me.btnProp3AddModel.TabIndex = 8
		Me.btnProp3AddModel.Text = "+"
		Me.AirframeToolTip.SetToolTip(Me.btnProp3AddModel, "Add Custom Model")
		Me.btnProp3AddModel.UseVisualStyleBackColor = True
		'
		'btnProp3AddMfg
		'
		Me.btnProp3AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp3AddMfg.Location = New System.Drawing.Point(328, 13)
		Me.btnProp3AddMfg.Name = "btnProp3AddMfg"
		Me.btnProp3AddMfg.Size = New System.Drawing.Size(22, 23)
		Me.btnProp3AddMfg.TabIndex = 7
		Me.btnProp3AddMfg.Text = "+"
		Me.AirframeToolTip.SetToolTip(Me.btnProp3AddMfg, "Add Custom Manufacturer")
		Me.btnProp3AddMfg.UseVisualStyleBackColor = True
		'
		'cbProp3Model
		'
		Me.cbProp3Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.cbProp3Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cbProp3Model.FormattingEnabled = True
		Me.cbProp3Model.Location = New System.Drawing.Point(83, 40)
		Me.cbProp3Model.Name = "cbProp3Model"
		Me.cbProp3Model.Size = New System.Drawing.Size(242, 21)
		Me.cbProp3Model.TabIndex = 6
		'
		'cbProp3Mfg
		'
		Me.cbProp3Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.cbProp3Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cbProp3Mfg.FormattingEnabled = True
		Me.cbProp3Mfg.Location = New System.Drawing.Point(83, 15)
		Me.cbProp3Mfg.Name = "cbProp3Mfg"
		Me.cbProp3Mfg.Size = New System.Drawing.Size(242, 21)
		Me.cbProp3Mfg.TabIndex = 5
		'
		'Label94
		'
		Me.Label94.AutoSize = True
		Me.Label94.BackColor = System.Drawing.Color.Transparent
		Me.Label94.Location = New System.Drawing.Point(42, 43)
		Me.Label94.Name = "Label94"
		Me.Label94.Size = New System.Drawing.Size(36, 13)
		Me.Label94.TabIndex = 1
		Me.Label94.Text = "Model"
		'
		'Label95
		'
		Me.Label95.AutoSize = True
		Me.Label95.BackColor = System.Drawing.Color.Transparent
		Me.Label95.Location = New System.Drawing.Point(10, 18)
		Me.Label95.Name = "Label95"
		Me.Label95.Size = New System.Drawing.Size(70, 13)
		Me.Label95.TabIndex = 0
		Me.Label95.Text = "Manufacturer"
		'
		'imgProp3
		'
		Me.imgProp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.imgProp3.Location = New System.Drawing.Point(7, 6)
		Me.imgProp3.Name = "imgProp3"
		Me.imgProp3.Size = New System.Drawing.Size(211, 126)
		Me.imgProp3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.imgProp3.TabIndex = 50
		Me.imgProp3.TabStop = False
		'
		'DetailProp4TabPage
		'
		Me.DetailProp4TabPage.BackColor = System.Drawing.SystemColors.Control
		Me.DetailProp4TabPage.Controls.Add(Me.GroupBox38)
		Me.DetailProp4TabPage.Controls.Add(Me.btnProp4DeleteItem)
		Me.DetailProp4TabPage.Controls.Add(Me.btnProp4EditItem)
		Me.DetailProp4TabPage.Controls.Add(Me.btnProp4AddItem)
		Me.DetailProp4TabPage.Controls.Add(Me.Prop4DetailListView)
		Me.DetailProp4TabPage.Controls.Add(Me.edProp4HourMeter)
		Me.DetailProp4TabPage.Controls.Add(Me.edProp4SerialNum)
		Me.DetailProp4TabPage.Controls.Add(Me.Label96)
		Me.DetailProp4TabPage.Controls.Add(Me.Label98)
		Me.DetailProp4TabPage.Controls.Add(Me.GroupBox22)
		Me.DetailProp4TabPage.Controls.Add(Me.GroupBox23)
		Me.DetailProp4TabPage.Controls.Add(Me.GroupBox24)
		Me.DetailProp4TabPage.Controls.Add(Me.imgProp4)
		Me.DetailProp4TabPage.Location = New System.Drawing.Point(4, 22)
		Me.DetailProp4TabPage.Name = "DetailProp4TabPage"
		Me.DetailProp4TabPage.Padding = New System.Windows.Forms.Padding(3)
		Me.DetailProp4TabPage.Size = New System.Drawing.Size(865, 335)
		Me.DetailProp4TabPage.TabIndex = 8
		Me.DetailProp4TabPage.Text = "Prop4"
		'
		'GroupBox38
		'
		Me.GroupBox38.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox38.Controls.Add(Me.PictureBox25)
		Me.GroupBox38.Controls.Add(Me.PictureBox26)
		Me.GroupBox38.Controls.Add(Me.PictureBox27)
		Me.GroupBox38.Location = New System.Drawing.Point(397, 166)
		Me.GroupBox38.Name = "GroupBox38"
		Me.GroupBox38.Size = New System.Drawing.Size(68, 40)
		Me.GroupBox38.TabIndex = 55
		Me.GroupBox38.TabStop = False
		Me.GroupBox38.Text = "Legend"
		'
		'PictureBox25
		'
		Me.PictureBox25.BackColor = System.Drawing.SystemColors.Control
		Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
		Me.PictureBox25.Location = New System.Drawing.Point(47, 18)
		Me.PictureBox25.Name = "PictureBox25"
		Me.PictureBox25.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox25.TabIndex = 4
		Me.PictureBox25.TabStop = False
		Me.DetailPageToolTip.SetToolTip(Me.PictureBox25, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
		Me.AirframeToolTip.SetToolTip(Me.PictureBox25, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
		'
		'PictureBox26
		'
		Me.PictureBox26.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
		Me.PictureBox26.Location = New System.Drawing.Point(26, 18)
		Me.PictureBox26.Name = "PictureBox26"
		Me.PictureBox26.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox26.TabIndex = 2
		Me.PictureBox26.TabStop = False
		Me.DetailPageToolTip.SetToolTip(Me.PictureBox26, "Flight Status item which will appear on the Flight Status report.")
		Me.AirframeToolTip.SetToolTip(Me.PictureBox26, "Flight Status item which will appear on the Flight Status report.")
		'
		'PictureBox27
		'
		Me.PictureBox27.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
		Me.PictureBox27.Location = New System.Drawing.Point(6, 18)
		Me.PictureBox27.Name = "PictureBox27"
		Me.PictureBox27.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox27.TabIndex = 1
		Me.PictureBox27.TabStop = False
		Me.DetailPageToolTip.SetToolTip(Me.PictureBox27, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
		Me.AirframeToolTip.SetToolTip(Me.PictureBox27, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
		'
		'btnProp4DeleteItem
		'
		Me.btnProp4DeleteItem.BackColor = System.Drawing.Color.Transparent
		Me.btnProp4DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnProp4DeleteItem.Enabled = False
		Me.btnProp4DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
		Me.btnProp4DeleteItem.Location = New System.Drawing.Point(267, 181)
		Me.btnProp4DeleteItem.Name = "btnProp4DeleteItem"
		Me.btnProp4DeleteItem.Size = New System.Drawing.Size(124, 23)
		Me.btnProp4DeleteItem.TabIndex = 54
		Me.btnProp4DeleteItem.Text = "Delete Selected Item"
		Me.btnProp4DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.btnProp4DeleteItem.UseVisualStyleBackColor = False
		'
		'btnProp4EditItem
		'
		Me.btnProp4EditItem.BackColor = System.Drawing.Color.Transparent
		Me.btnProp4EditItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnProp4EditItem.Enabled = False
		Me.btnProp4EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
		Me.btnProp4EditItem.Location = New System.Drawing.Point(137, 181)
		Me.btnProp4EditItem.Name = "btnProp4EditItem"
		Me.btnProp4EditItem.Size = New System.Drawing.Size(124, 23)
		Me.btnProp4EditItem.TabIndex = 53
		Me.btnProp4EditItem.Text = "Edit Selected Item"
		Me.btnProp4EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.btnProp4EditItem.UseVisualStyleBackColor = False
		'
		'btnProp4AddItem
		'
		Me.btnProp4AddItem.BackColor = System.Drawing.Color.Transparent
		Me.btnProp4AddItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnProp4AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
		Me.btnProp4AddItem.Location = New System.Drawing.Point(7, 181)
		Me.btnProp4AddItem.Name = "btnProp4AddItem"
		Me.btnProp4AddItem.Size = New System.Drawing.Size(124, 23)
		Me.btnProp4AddItem.TabIndex = 52
		Me.btnProp4AddItem.Text = "Add New Item"
		Me.btnProp4AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.btnProp4AddItem.UseVisualStyleBackColor = False
		'
		'Prop4DetailListView
		'
		Me.Prop4DetailListView.AllowDrop = True
		Me.Prop4DetailListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.Prop4DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScroll
		Me.Prop4DetailListView.ColorRowA = System.Drawing.Color.White
		Me.Prop4DetailListView.ColorRowB = System.Drawing.Color.Beige
		Me.Prop4DetailListView.ColorRows = True
		Me.Prop4DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader120, Me.ColumnHeader122, Me.ColumnHeader121, Me.ColumnHeader80, Me.ColumnHeader81, Me.ColumnHeader82, Me.ColumnHeader83, Me.ColumnHeader84, Me.ColumnHeader85, Me.ColumnHeader86, Me.ColumnHeader87})
		Me.Prop4DetailListView.DropBarColor = System.Drawing.Color.Red
		Me.Prop4DetailListView.FullRowSelect = True
		Me.Prop4DetailListView.gCurrCursor = Nothing
		Me.Prop4DetailListView.gCursorVisible = True
		Me.Prop4DetailListView.GridLines = True
		Me.Prop4DetailListView.HideSelection = False
		Me.Prop4DetailListView.Location = New System.Drawing.Point(7, 210)
		Me.Prop4DetailListView.MatchFont = True
		Me.Prop4DetailListView.Name = "Prop4DetailListView"
		Me.Prop4DetailListView.OwnerDraw = True
		Me.Prop4DetailListView.Size = New System.Drawing.Size(853, 120)
		Me.Prop4DetailListView.SmallImageList = Me.ItemStatusImageList
		Me.Prop4DetailListView.TabIndex = 51
		Me.Prop4DetailListView.UseCompatibleStateImageBehavior = False
		Me.Prop4DetailListView.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader120
		'
		Me.ColumnHeader120.Text = ""
		Me.ColumnHeader120.Width = 30
		'
		'ColumnHeader122
		'
		Me.ColumnHeader122.Text = ""
		Me.ColumnHeader122.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ColumnHeader122.Width = 30
		'
		'ColumnHeader121
		'
		Me.ColumnHeader121.Text = ""
		Me.ColumnHeader121.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ColumnHeader121.Width = 30
		'
		'ColumnHeader80
		'
		Me.ColumnHeader80.Text = "#"
		Me.ColumnHeader80.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ColumnHeader80.Width = 50
		'
		'ColumnHeader81
		'
		Me.ColumnHeader81.Text = "Item"
		Me.ColumnHeader81.Width = 190
		'
		'ColumnHeader82
		'
		Me.ColumnHeader82.Text = "Type"
		Me.ColumnHeader82.Width = 50
		'
		'ColumnHeader83
		'
		Me.ColumnHeader83.Text = "ATA"
		'
		'ColumnHeader84
		'
		Me.ColumnHeader84.Text = "Location"
		'
		'ColumnHeader85
		'
		Me.ColumnHeader85.Text = "Assy P/N"
		Me.ColumnHeader85.Width = 65
		'
		'ColumnHeader86
		'
		Me.ColumnHeader86.Text = "Serial #"
		Me.ColumnHeader86.Width = 65
		'
		'ColumnHeader87
		'
		Me.ColumnHeader87.Text = "Notes"
		Me.ColumnHeader87.Width = 220
		'
		'edProp4HourMeter
		'
		Me.edProp4HourMeter.BackColor = System.Drawing.Color.Black
		Me.edProp4HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edProp4HourMeter.ForeColor = System.Drawing.Color.White
		Me.edProp4HourMeter.Location = New System.Drawing.Point(552, 150)
		Me.edProp4HourMeter.Name = "edProp4HourMeter"
		Me.edProp4HourMeter.ReadOnly = True
		Me.edProp4HourMeter.Size = New System.Drawing.Size(96, 20)
		Me.edProp4HourMeter.TabIndex = 49
		Me.edProp4HourMeter.TabStop = False
		Me.edProp4HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edProp4SerialNum
		'
		Me.edProp4SerialNum.BackColor = System.Drawing.Color.White
		Me.edProp4SerialNum.Location = New System.Drawing.Point(6, 152)
		Me.edProp4SerialNum.MaxLength = 50
		Me.edProp4SerialNum.Name = "edProp4SerialNum"
		Me.edProp4SerialNum.Size = New System.Drawing.Size(84, 20)
		Me.edProp4SerialNum.TabIndex = 47
		'
		'Label96
		'
		Me.Label96.AutoSize = True
		Me.Label96.BackColor = System.Drawing.Color.Transparent
		Me.Label96.Location = New System.Drawing.Point(486, 153)
		Me.Label96.Name = "Label96"
		Me.Label96.Size = New System.Drawing.Size(60, 13)
		Me.Label96.TabIndex = 46
		Me.Label96.Text = "Hour Meter"
		'
		'Label98
		'
		Me.Label98.AutoSize = True
		Me.Label98.BackColor = System.Drawing.Color.Transparent
		Me.Label98.Location = New System.Drawing.Point(25, 136)
		Me.Label98.Name = "Label98"
		Me.Label98.Size = New System.Drawing.Size(43, 13)
		Me.Label98.TabIndex = 44
		Me.Label98.Text = "Serial #"
		'
		'GroupBox22
		'
		Me.GroupBox22.Controls.Add(Me.btnProp4AddCycles)
		Me.GroupBox22.Controls.Add(Me.edProp4TotalCycles)
		Me.GroupBox22.Controls.Add(Me.edProp4AvgCyclesDay)
		Me.GroupBox22.Controls.Add(Me.Label99)
		Me.GroupBox22.Controls.Add(Me.Label100)
		Me.GroupBox22.Location = New System.Drawing.Point(480, 78)
		Me.GroupBox22.Name = "GroupBox22"
		Me.GroupBox22.Size = New System.Drawing.Size(200, 67)
		Me.GroupBox22.TabIndex = 43
		Me.GroupBox22.TabStop = False
		'
		'btnProp4AddCycles
		'
		Me.btnProp4AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp4AddCycles.Location = New System.Drawing.Point(148, 14)
		Me.btnProp4AddCycles.Name = "btnProp4AddCycles"
		Me.btnProp4AddCycles.Size = New System.Drawing.Size(45, 40)
		Me.btnProp4AddCycles.TabIndex = 27
		Me.btnProp4AddCycles.Text = "Add Cycles"
		Me.AirframeToolTip.SetToolTip(Me.btnProp4AddCycles, "Add Cycles")
		Me.btnProp4AddCycles.UseVisualStyleBackColor = True
		'
		'edProp4TotalCycles
		'
		Me.edProp4TotalCycles.BackColor = System.Drawing.SystemColors.Control
		Me.edProp4TotalCycles.Location = New System.Drawing.Point(88, 38)
		Me.edProp4TotalCycles.Name = "edProp4TotalCycles"
		Me.edProp4TotalCycles.ReadOnly = True
		Me.edProp4TotalCycles.Size = New System.Drawing.Size(55, 20)
		Me.edProp4TotalCycles.TabIndex = 3
		Me.edProp4TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edProp4AvgCyclesDay
		'
		Me.edProp4AvgCyclesDay.BackColor = System.Drawing.Color.White
		Me.edProp4AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
		Me.edProp4AvgCyclesDay.MaxLength = 10
		Me.edProp4AvgCyclesDay.Name = "edProp4AvgCyclesDay"
		Me.edProp4AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
		Me.edProp4AvgCyclesDay.TabIndex = 2
		Me.edProp4AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label99
		'
		Me.Label99.AutoSize = True
		Me.Label99.BackColor = System.Drawing.Color.Transparent
		Me.Label99.Location = New System.Drawing.Point(23, 41)
		Me.Label99.Name = "Label99"
		Me.Label99.Size = New System.Drawing.Size(65, 13)
		Me.Label99.TabIndex = 1
		Me.Label99.Text = "Total Cycles"
		'
		'Label100
		'
		Me.Label100.AutoSize = True
		Me.Label100.BackColor = System.Drawing.Color.Transparent
		Me.Label100.Location = New System.Drawing.Point(4, 18)
		Me.Label100.Name = "Label100"
		Me.Label100.Size = New System.Drawing.Size(84, 13)
		Me.Label100.TabIndex = 0
		Me.Label100.Text = "Avg Cycles/Day"
		'
		'GroupBox23
		'
		Me.GroupBox23.Controls.Add(Me.btnProp4AddHours)
		Me.GroupBox23.Controls.Add(Me.edProp4TotalHours)
		Me.GroupBox23.Controls.Add(Me.edProp4AvgHoursDay)
		Me.GroupBox23.Controls.Add(Me.Label101)
		Me.GroupBox23.Controls.Add(Me.Label102)
		Me.GroupBox23.Location = New System.Drawing.Point(285, 78)
		Me.GroupBox23.Name = "GroupBox23"
		Me.GroupBox23.Size = New System.Drawing.Size(195, 67)
		Me.GroupBox23.TabIndex = 42
		Me.GroupBox23.TabStop = False
		'
		'btnProp4AddHours
		'
		Me.btnProp4AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp4AddHours.Location = New System.Drawing.Point(145, 15)
		Me.btnProp4AddHours.Name = "btnProp4AddHours"
		Me.btnProp4AddHours.Size = New System.Drawing.Size(45, 40)
		Me.btnProp4AddHours.TabIndex = 26
		Me.btnProp4AddHours.Text = "Add Hours"
		Me.AirframeToolTip.SetToolTip(Me.btnProp4AddHours, "Add Hours")
		Me.btnProp4AddHours.UseVisualStyleBackColor = True
		'
		'edProp4TotalHours
		'
		Me.edProp4TotalHours.BackColor = System.Drawing.SystemColors.Control
		Me.edProp4TotalHours.Location = New System.Drawing.Point(85, 38)
		Me.edProp4TotalHours.Name = "edProp4TotalHours"
		Me.edProp4TotalHours.ReadOnly = True
		Me.edProp4TotalHours.Size = New System.Drawing.Size(55, 20)
		Me.edProp4TotalHours.TabIndex = 3
		Me.edProp4TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edProp4AvgHoursDay
		'
		Me.edProp4AvgHoursDay.BackColor = System.Drawing.Color.White
		Me.edProp4AvgHoursDay.Location = New System.Drawing.Point(85, 15)
		Me.edProp4AvgHoursDay.MaxLength = 6
		Me.edProp4AvgHoursDay.Name = "edProp4AvgHoursDay"
		Me.edProp4AvgHoursDay.Size = New System.Drawing.Size(55, 20)
		Me.edProp4AvgHoursDay.TabIndex = 2
		Me.edProp4AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label101
		'
		Me.Label101.AutoSize = True
		Me.Label101.BackColor = System.Drawing.Color.Transparent
		Me.Label101.Location = New System.Drawing.Point(21, 41)
		Me.Label101.Name = "Label101"
		Me.Label101.Size = New System.Drawing.Size(62, 13)
		Me.Label101.TabIndex = 1
		Me.Label101.Text = "Total Hours"
		'
		'Label102
		'
		Me.Label102.AutoSize = True
		Me.Label102.BackColor = System.Drawing.Color.Transparent
		Me.Label102.Location = New System.Drawing.Point(2, 18)
		Me.Label102.Name = "Label102"
		Me.Label102.Size = New System.Drawing.Size(81, 13)
		Me.Label102.TabIndex = 0
		Me.Label102.Text = "Avg Hours/Day"
		'
		'GroupBox24
		'
		Me.GroupBox24.Controls.Add(Me.btnProp4AddModel)
		Me.GroupBox24.Controls.Add(Me.btnProp4AddMfg)
		Me.GroupBox24.Controls.Add(Me.cbProp4Model)
		Me.GroupBox24.Controls.Add(Me.cbProp4Mfg)
		Me.GroupBox24.Controls.Add(Me.Label103)
		Me.GroupBox24.Controls.Add(Me.Label104)
		Me.GroupBox24.Location = New System.Drawing.Point(285, 6)
		Me.GroupBox24.Name = "GroupBox24"
		Me.GroupBox24.Size = New System.Drawing.Size(355, 71)
		Me.GroupBox24.TabIndex = 41
		Me.GroupBox24.TabStop = False
		'
		'btnProp4AddModel
		'
		Me.btnProp4AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp4AddModel.Location = New System.Drawing.Point(328, 38)
		Me.btnProp4AddModel.Name = "btnProp4AddModel"
		Me.btnProp4AddModel.Size = New System.Drawing.Size(22, 23)
		Me.btnProp4AddModel.TabIndex = 8
		Me.btnProp4AddModel.Text = "+"
		Me.AirframeToolTip.SetToolTip(Me.btnProp4AddModel, "Add Custom Model")
		Me.btnProp4AddModel.UseVisualStyleBackColor = True
		'
		'btnProp4AddMfg
		'
		Me.btnProp4AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProp4AddMfg.Location = New System.Drawing.Point(328, 13)
		Me.btnProp4AddMfg.Name = "btnProp4AddMfg"
		Me.btnProp4AddMfg.Size = New System.Drawing.Size(22, 23)
		Me.btnProp4AddMfg.TabIndex = 7
		Me.btnProp4AddMfg.Text = "+"
		Me.AirframeToolTip.SetToolTip(Me.btnProp4AddMfg, "Add Custom Manufacturer")
		Me.btnProp4AddMfg.UseVisualStyleBackColor = True
		'
		'cbProp4Model
		'
		Me.cbProp4Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.cbProp4Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cbProp4Model.FormattingEnabled = True
		Me.cbProp4Model.Location = New System.Drawing.Point(83, 40)
		Me.cbProp4Model.Name = "cbProp4Model"
		Me.cbProp4Model.Size = New System.Drawing.Size(242, 21)
		Me.cbProp4Model.TabIndex = 6
		'
		'cbProp4Mfg
		'
		Me.cbProp4Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.cbProp4Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cbProp4Mfg.FormattingEnabled = True
		Me.cbProp4Mfg.Location = New System.Drawing.Point(83, 15)
		Me.cbProp4Mfg.Name = "cbProp4Mfg"
		Me.cbProp4Mfg.Size = New System.Drawing.Size(242, 21)
		Me.cbProp4Mfg.TabIndex = 5
		'
		'Label103
		'
		Me.Label103.AutoSize = True
		Me.Label103.BackColor = System.Drawing.Color.Transparent
		Me.Label103.Location = New System.Drawing.Point(42, 43)
		Me.Label103.Name = "Label103"
		Me.Label103.Size = New System.Drawing.Size(36, 13)
		Me.Label103.TabIndex = 1
		Me.Label103.Text = "Model"
		'
		'Label104
		'
		Me.Label104.AutoSize = True
		Me.Label104.BackColor = System.Drawing.Color.Transparent
		Me.Label104.Location = New System.Drawing.Point(10, 18)
		Me.Label104.Name = "Label104"
		Me.Label104.Size = New System.Drawing.Size(70, 13)
		Me.Label104.TabIndex = 0
		Me.Label104.Text = "Manufacturer"
		'
		'imgProp4
		'
		Me.imgProp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.imgProp4.Location = New System.Drawing.Point(7, 6)
		Me.imgProp4.Name = "imgProp4"
		Me.imgProp4.Size = New System.Drawing.Size(211, 126)
		Me.imgProp4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.imgProp4.TabIndex = 50
		Me.imgProp4.TabStop = False
		'
		'DetailAPUTabPage
		'
		Me.DetailAPUTabPage.BackColor = System.Drawing.SystemColors.Control
		Me.DetailAPUTabPage.Controls.Add(Me.GroupBox39)
		Me.DetailAPUTabPage.Controls.Add(Me.btnAPUDeleteItem)
		Me.DetailAPUTabPage.Controls.Add(Me.btnAPUEditItem)
		Me.DetailAPUTabPage.Controls.Add(Me.btnAPUAddItem)
		Me.DetailAPUTabPage.Controls.Add(Me.APUDetailListView)
		Me.DetailAPUTabPage.Controls.Add(Me.edAPUHourMeter)
		Me.DetailAPUTabPage.Controls.Add(Me.edAPUSerialNum)
		Me.DetailAPUTabPage.Controls.Add(Me.Label105)
		Me.DetailAPUTabPage.Controls.Add(Me.Label107)
		Me.DetailAPUTabPage.Controls.Add(Me.GroupBox25)
		Me.DetailAPUTabPage.Controls.Add(Me.GroupBox26)
		Me.DetailAPUTabPage.Controls.Add(Me.GroupBox27)
		Me.DetailAPUTabPage.Controls.Add(Me.imgAPU)
		Me.DetailAPUTabPage.Location = New System.Drawing.Point(4, 22)
		Me.DetailAPUTabPage.Name = "DetailAPUTabPage"
		Me.DetailAPUTabPage.Padding = New System.Windows.Forms.Padding(3)
		Me.DetailAPUTabPage.Size = New System.Drawing.Size(865, 335)
		Me.DetailAPUTabPage.TabIndex = 9
		Me.DetailAPUTabPage.Text = "APU"
		'
		'GroupBox39
		'
		Me.GroupBox39.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox39.Controls.Add(Me.PictureBox28)
		Me.GroupBox39.Controls.Add(Me.PictureBox29)
		Me.GroupBox39.Controls.Add(Me.PictureBox30)
		Me.GroupBox39.Location = New System.Drawing.Point(397, 166)
		Me.GroupBox39.Name = "GroupBox39"
		Me.GroupBox39.Size = New System.Drawing.Size(68, 40)
		Me.GroupBox39.TabIndex = 55
		Me.GroupBox39.TabStop = False
		Me.GroupBox39.Text = "Legend"
		'
		'PictureBox28
		'
		Me.PictureBox28.BackColor = System.Drawing.SystemColors.Control
		Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
		Me.PictureBox28.Location = New System.Drawing.Point(47, 18)
		Me.PictureBox28.Name = "PictureBox28"
		Me.PictureBox28.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox28.TabIndex = 4
		Me.PictureBox28.TabStop = False
		Me.DetailPageToolTip.SetToolTip(Me.PictureBox28, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
		Me.AirframeToolTip.SetToolTip(Me.PictureBox28, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
		'
		'PictureBox29
		'
		Me.PictureBox29.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
		Me.PictureBox29.Location = New System.Drawing.Point(26, 18)
		Me.PictureBox29.Name = "PictureBox29"
		Me.PictureBox29.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox29.TabIndex = 2
		Me.PictureBox29.TabStop = False
		Me.DetailPageToolTip.SetToolTip(Me.PictureBox29, "Flight Status item which will appear on the Flight Status report.")
		Me.AirframeToolTip.SetToolTip(Me.PictureBox29, "Flight Status item which will appear on the Flight Status report.")
		'
		'PictureBox30
		'
		Me.PictureBox30.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
		Me.PictureBox30.Location = New System.Drawing.Point(6, 18)
		Me.PictureBox30.Name = "PictureBox30"
		Me.PictureBox30.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox30.TabIndex = 1
		Me.PictureBox30.TabStop = False
		Me.DetailPageToolTip.SetToolTip(Me.PictureBox30, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
		Me.AirframeToolTip.SetToolTip(Me.PictureBox30, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
		'
		'btnAPUDeleteItem
		'
		Me.btnAPUDeleteItem.BackColor = System.Drawing.Color.Transparent
		Me.btnAPUDeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAPUDeleteItem.Enabled = False
		Me.btnAPUDeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
		Me.btnAPUDeleteItem.Location = New System.Drawing.Point(267, 181)
		Me.btnAPUDeleteItem.Name = "btnAPUDeleteItem"
		Me.btnAPUDeleteItem.Size = New System.Drawing.Size(124, 23)
		Me.btnAPUDeleteItem.TabIndex = 54
		Me.btnAPUDeleteItem.Text = "Delete Selected Item"
		Me.btnAPUDeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.btnAPUDeleteItem.UseVisualStyleBackColor = False
		'
		'btnAPUEditItem
		'
		Me.btnAPUEditItem.BackColor = System.Drawing.Color.Transparent
		Me.btnAPUEditItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAPUEditItem.Enabled = False
		Me.btnAPUEditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
		Me.btnAPUEditItem.Location = New System.Drawing.Point(137, 181)
		Me.btnAPUEditItem.Name = "btnAPUEditItem"
		Me.btnAPUEditItem.Size = New System.Drawing.Size(124, 23)
		Me.btnAPUEditItem.TabIndex = 53
		Me.btnAPUEditItem.Text = "Edit Selected Item"
		Me.btnAPUEditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.btnAPUEditItem.UseVisualStyleBackColor = False
		'
		'btnAPUAddItem
		'
		Me.btnAPUAddItem.BackColor = System.Drawing.Color.Transparent
		Me.btnAPUAddItem.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAPUAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
		Me.btnAPUAddItem.Location = New System.Drawing.Point(7, 181)
		Me.btnAPUAddItem.Name = "btnAPUAddItem"
		Me.btnAPUAddItem.Size = New System.Drawing.Size(124, 23)
		Me.btnAPUAddItem.TabIndex = 52
		Me.btnAPUAddItem.Text = "Add New Item"
		Me.btnAPUAddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.btnAPUAddItem.UseVisualStyleBackColor = False
		'
		'APUDetailListView
		'
		Me.APUDetailListView.AllowDrop = True
		Me.APUDetailListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.APUDetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScroll
		Me.APUDetailListView.ColorRowA = System.Drawing.Color.White
		Me.APUDetailListView.ColorRowB = System.Drawing.Color.Beige
		Me.APUDetailListView.ColorRows = True
		Me.APUDetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader123, Me.ColumnHeader125, Me.ColumnHeader124, Me.ColumnHeader88, Me.ColumnHeader89, Me.ColumnHeader90, Me.ColumnHeader91, Me.ColumnHeader92, Me.ColumnHeader93, Me.ColumnHeader94, Me.ColumnHeader95})
		Me.APUDetailListView.DropBarColor = System.Drawing.Color.Red
		Me.APUDetailListView.FullRowSelect = True
		Me.APUDetailListView.gCurrCursor = Nothing
		Me.APUDetailListView.gCursorVisible = True
		Me.APUDetailListView.GridLines = True
		Me.APUDetailListView.HideSelection = False
		Me.APUDetailListView.Location = New System.Drawing.Point(7, 210)
		Me.APUDetailListView.MatchFont = True
		Me.APUDetailListView.Name = "APUDetailListView"
		Me.APUDetailListView.OwnerDraw = True
		Me.APUDetailListView.Size = New System.Drawing.Size(853, 120)
		Me.APUDetailListView.SmallImageList = Me.ItemStatusImageList
		Me.APUDetailListView.TabIndex = 51
		Me.APUDetailListView.UseCompatibleStateImageBehavior = False
		Me.APUDetailListView.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader123
		'
		Me.ColumnHeader123.Text = ""
		Me.ColumnHeader123.Width = 30
		'
		'ColumnHeader125
		'
		Me.ColumnHeader125.Text = ""
		Me.ColumnHeader125.Width = 30
		'
		'ColumnHeader124
		'
		Me.ColumnHeader124.Text = ""
		Me.ColumnHeader124.Width = 30
		'
		'ColumnHeader88
		'
		Me.ColumnHeader88.Text = "#"
		Me.ColumnHeader88.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ColumnHeader88.Width = 50
		'
		'ColumnHeader89
		'
		Me.ColumnHeader89.Text = "Item"
		Me.ColumnHeader89.Width = 190
		'
		'ColumnHeader90
		'
		Me.ColumnHeader90.Text = "Type"
		Me.ColumnHeader90.Width = 50
		'
		'ColumnHeader91
		'
		Me.ColumnHeader91.Text = "ATA"
		'
		'ColumnHeader92
		'
		Me.ColumnHeader92.Text = "Location"
		'
		'ColumnHeader93
		'
		Me.ColumnHeader93.Text = "Assy P/N"
		Me.ColumnHeader93.Width = 65
		'
		'ColumnHeader94
		'
		Me.ColumnHeader94.Text = "Serial #"
		Me.ColumnHeader94.Width = 65
		'
		'ColumnHeader95
		'
		Me.ColumnHeader95.Text = "Notes"
		Me.ColumnHeader95.Width = 220
		'
		'edAPUHourMeter
		'
		Me.edAPUHourMeter.BackColor = System.Drawing.Color.Black
		Me.edAPUHourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edAPUHourMeter.ForeColor = System.Drawing.Color.White
		Me.edAPUHourMeter.Location = New System.Drawing.Point(552, 150)
		Me.edAPUHourMeter.Name = "edAPUHourMeter"
		Me.edAPUHourMeter.ReadOnly = True
		Me.edAPUHourMeter.Size = New System.Drawing.Size(96, 20)
		Me.edAPUHourMeter.TabIndex = 49
		Me.edAPUHourMeter.TabStop = False
		Me.edAPUHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edAPUSerialNum
		'
		Me.edAPUSerialNum.BackColor = System.Drawing.Color.White
		Me.edAPUSerialNum.Location = New System.Drawing.Point(6, 152)
		Me.edAPUSerialNum.MaxLength = 50
		Me.edAPUSerialNum.Name = "edAPUSerialNum"
		Me.edAPUSerialNum.Size = New System.Drawing.Size(84, 20)
		Me.edAPUSerialNum.TabIndex = 47
		'
		'Label105
		'
		Me.Label105.AutoSize = True
		Me.Label105.BackColor = System.Drawing.Color.Transparent
		Me.Label105.Location = New System.Drawing.Point(486, 153)
		Me.Label105.Name = "Label105"
		Me.Label105.Size = New System.Drawing.Size(60, 13)
		Me.Label105.TabIndex = 46
		Me.Label105.Text = "Hour Meter"
		'
		'Label107
		'
		Me.Label107.AutoSize = True
		Me.Label107.BackColor = System.Drawing.Color.Transparent
		Me.Label107.Location = New System.Drawing.Point(25, 136)
		Me.Label107.Name = "Label107"
		Me.Label107.Size = New System.Drawing.Size(43, 13)
		Me.Label107.TabIndex = 44
		Me.Label107.Text = "Serial #"
		'
		'GroupBox25
		'
		Me.GroupBox25.Controls.Add(Me.btnAPUAddCycles)
		Me.GroupBox25.Controls.Add(Me.edAPUTotalCycles)
		Me.GroupBox25.Controls.Add(Me.edAPUAvgCyclesDay)
		Me.GroupBox25.Controls.Add(Me.Label108)
		Me.GroupBox25.Controls.Add(Me.Label109)
		Me.GroupBox25.Location = New System.Drawing.Point(480, 78)
		Me.GroupBox25.Name = "GroupBox25"
		Me.GroupBox25.Size = New System.Drawing.Size(200, 67)
		Me.GroupBox25.TabIndex = 43
		Me.GroupBox25.TabStop = False
		'
		'btnAPUAddCycles
		'
		Me.btnAPUAddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAPUAddCycles.Location = New System.Drawing.Point(148, 14)
		Me.btnAPUAddCycles.Name = "btnAPUAddCycles"
		Me.btnAPUAddCycles.Size = New System.Drawing.Size(45, 40)
		Me.btnAPUAddCycles.TabIndex = 27
		Me.btnAPUAddCycles.Text = "Add Cycles"
		Me.AirframeToolTip.SetToolTip(Me.btnAPUAddCycles, "Add Cycles")
		Me.btnAPUAddCycles.UseVisualStyleBackColor = True
		'
		'edAPUTotalCycles
		'
		Me.edAPUTotalCycles.BackColor = System.Drawing.SystemColors.Control
		Me.edAPUTotalCycles.Location = New System.Drawing.Point(88, 38)
		Me.edAPUTotalCycles.Name = "edAPUTotalCycles"
		Me.edAPUTotalCycles.ReadOnly = True
		Me.edAPUTotalCycles.Size = New System.Drawing.Size(55, 20)
		Me.edAPUTotalCycles.TabIndex = 3
		Me.edAPUTotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edAPUAvgCyclesDay
		'
		Me.edAPUAvgCyclesDay.BackColor = System.Drawing.Color.White
		Me.edAPUAvgCyclesDay.Location = New System.Drawing.Point(88, 15)
		Me.edAPUAvgCyclesDay.MaxLength = 10
		Me.edAPUAvgCyclesDay.Name = "edAPUAvgCyclesDay"
		Me.edAPUAvgCyclesDay.Size = New System.Drawing.Size(55, 20)
		Me.edAPUAvgCyclesDay.TabIndex = 2
		Me.edAPUAvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label108
		'
		Me.Label108.AutoSize = True
		Me.Label108.BackColor = System.Drawing.Color.Transparent
		Me.Label108.Location = New System.Drawing.Point(23, 41)
		Me.Label108.Name = "Label108"
		Me.Label108.Size = New System.Drawing.Size(65, 13)
		Me.Label108.TabIndex = 1
		Me.Label108.Text = "Total Cycles"
		'
		'Label109
		'
		Me.Label109.AutoSize = True
		Me.Label109.BackColor = System.Drawing.Color.Transparent
		Me.Label109.Location = New System.Drawing.Point(4, 18)
		Me.Label109.Name = "Label109"
		Me.Label109.Size = New System.Drawing.Size(84, 13)
		Me.Label109.TabIndex = 0
		Me.Label109.Text = "Avg Cycles/Day"
		'
		'GroupBox26
		'
		Me.GroupBox26.Controls.Add(Me.btnAPUAddHours)
		Me.GroupBox26.Controls.Add(Me.edAPUTotalHours)
		Me.GroupBox26.Controls.Add(Me.edAPUAvgHoursDay)
		Me.GroupBox26.Controls.Add(Me.Label110)
		Me.GroupBox26.Controls.Add(Me.Label111)
		Me.GroupBox26.Location = New System.Drawing.Point(285, 78)
		Me.GroupBox26.Name = "GroupBox26"
		Me.GroupBox26.Size = New System.Drawing.Size(195, 67)
		Me.GroupBox26.TabIndex = 42
		Me.GroupBox26.TabStop = False
		'
		'btnAPUAddHours
		'
		Me.btnAPUAddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAPUAddHours.Location = New System.Drawing.Point(145, 15)
		Me.btnAPUAddHours.Name = "btnAPUAddHours"
		Me.btnAPUAddHours.Size = New System.Drawing.Size(45, 40)
		Me.btnAPUAddHours.TabIndex = 26
		Me.btnAPUAddHours.Text = "Add Hours"
		Me.AirframeToolTip.SetToolTip(Me.btnAPUAddHours, "Add Hours")
		Me.btnAPUAddHours.UseVisualStyleBackColor = True
		'
		'edAPUTotalHours
		'
		Me.edAPUTotalHours.BackColor = System.Drawing.SystemColors.Control
		Me.edAPUTotalHours.Location = New System.Drawing.Point(85, 38)
		Me.edAPUTotalHours.Name = "edAPUTotalHours"
		Me.edAPUTotalHours.ReadOnly = True
		Me.edAPUTotalHours.Size = New System.Drawing.Size(55, 20)
		Me.edAPUTotalHours.TabIndex = 3
		Me.edAPUTotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edAPUAvgHoursDay
		'
		Me.edAPUAvgHoursDay.BackColor = System.Drawing.Color.White
		Me.edAPUAvgHoursDay.Location = New System.Drawing.Point(85, 15)
		Me.edAPUAvgHoursDay.MaxLength = 6
		Me.edAPUAvgHoursDay.Name = "edAPUAvgHoursDay"
		Me.edAPUAvgHoursDay.Size = New System.Drawing.Size(55, 20)
		Me.edAPUAvgHoursDay.TabIndex = 2
		Me.edAPUAvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label110
		'
		Me.Label110.AutoSize = True
		Me.Label110.BackColor = System.Drawing.Color.Transparent
		Me.Label110.Location = New System.Drawing.Point(21, 41)
		Me.Label110.Name = "Label110"
		Me.Label110.Size = New System.Drawing.Size(62, 13)
		Me.Label110.TabIndex = 1
		Me.Label110.Text = "Total Hours"
		'
		'Label111
		'
		Me.Label111.AutoSize = True
		Me.Label111.BackColor = System.Drawing.Color.Transparent
		Me.Label111.Location = New System.Drawing.Point(2, 18)
		Me.Label111.Name = "Label111"
		Me.Label111.Size = New System.Drawing.Size(81, 13)
		Me.Label111.TabIndex = 0
		Me.Label111.Text = "Avg Hours/Day"
		'
		'GroupBox27
		'
		Me.GroupBox27.Controls.Add(Me.btnAPUAddModel)
		Me.GroupBox27.Controls.Add(Me.btnAPUAddMfg)
		Me.GroupBox27.Controls.Add(Me.cbAPUModel)
		Me.GroupBox27.Controls.Add(Me.cbAPUMfg)
		Me.GroupBox27.Controls.Add(Me.Label112)
		Me.GroupBox27.Controls.Add(Me.Label113)
		Me.GroupBox27.Location = New System.Drawing.Point(285, 6)
		Me.GroupBox27.Name = "GroupBox27"
		Me.GroupBox27.Size = New System.Drawing.Size(355, 71)
		Me.GroupBox27.TabIndex = 41
		Me.GroupBox27.TabStop = False
		'
		'btnAPUAddModel
		'
		Me.btnAPUAddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAPUAddModel.Location = New System.Drawing.Point(328, 38)
		Me.btnAPUAddModel.Name = "btnAPUAddModel"
		Me.btnAPUAddModel.Size = New System.Drawing.Size(22, 23)
		Me.btnAPUAddModel.TabIndex = 8
		Me.btnAPUAddModel.Text = "+"
		Me.AirframeToolTip.SetToolTip(Me.btnAPUAddModel, "Add Custom Model")
		Me.btnAPUAddModel.UseVisualStyleBackColor = True
		'
		'btnAPUAddMfg
		'
		Me.btnAPUAddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAPUAddMfg.Location = New System.Drawing.Point(328, 13)
		Me.btnAPUAddMfg.Name = "btnAPUAddMfg"
		Me.btnAPUAddMfg.Size = New System.Drawing.Size(22, 23)
		Me.btnAPUAddMfg.TabIndex = 7
		Me.btnAPUAddMfg.Text = "+"
		Me.AirframeToolTip.SetToolTip(Me.btnAPUAddMfg, "Add Custom Manufacturer")
		Me.btnAPUAddMfg.UseVisualStyleBackColor = True
		'
		'cbAPUModel
		'
		Me.cbAPUModel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.cbAPUModel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cbAPUModel.FormattingEnabled = True
		Me.cbAPUModel.Location = New System.Drawing.Point(83, 40)
		Me.cbAPUModel.Name = "cbAPUModel"
		Me.cbAPUModel.Size = New System.Drawing.Size(242, 21)
		Me.cbAPUModel.TabIndex = 6
		'
		'cbAPUMfg
		'
		Me.cbAPUMfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.cbAPUMfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cbAPUMfg.FormattingEnabled = True
		Me.cbAPUMfg.Location = New System.Drawing.Point(83, 15)
		Me.cbAPUMfg.Name = "cbAPUMfg"
		Me.cbAPUMfg.Size = New System.Drawing.Size(242, 21)
		Me.cbAPUMfg.TabIndex = 5
		'
		'Label112
		'
		Me.Label112.AutoSize = True
		Me.Label112.BackColor = System.Drawing.Color.Transparent
		Me.Label112.Location = New System.Drawing.Point(42, 43)
		Me.Label112.Name = "Label112"
		Me.Label112.Size = New System.Drawing.Size(36, 13)
		Me.Label112.TabIndex = 1
		Me.Label112.Text = "Model"
		'
		'Label113
		'
		Me.Label113.AutoSize = True
		Me.Label113.BackColor = System.Drawing.Color.Transparent
		Me.Label113.Location = New System.Drawing.Point(10, 18)
		Me.Label113.Name = "Label113"
	End Sub
  
End Class
