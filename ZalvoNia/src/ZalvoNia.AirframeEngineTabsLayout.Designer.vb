Partial Class ZalvoNia
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalvoNia))
        Me.btnAirframeEditItem.UseVisualStyleBackColor = False
        Me.btnAirframeAddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnAirframeAddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAirframeAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnAirframeAddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnAirframeAddItem.Name = "btnAirframeAddItem"
        Me.btnAirframeAddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnAirframeAddItem.TabIndex = 25
        Me.btnAirframeAddItem.Text = "Add New Item"
        Me.btnAirframeAddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnAirframeAddItem.UseVisualStyleBackColor = False
        Me.AirframeDetailListView.AllowDrop = True
        Me.AirframeDetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AirframeDetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScrollbar
        Me.AirframeDetailListView.ColorRowA = System.Drawing.Color.White
        Me.AirframeDetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.AirframeDetailListView.ColorRows = False
        Me.AirframeDetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader99, Me.ColumnHeader98, Me.ColumnHeader97, Me.ItemNumberHeader, Me.ColumnHeader6, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.AirframeDetailListView.DropBarColor = System.Drawing.Color.Red
        Me.AirframeDetailListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AirframeDetailListView.FullRowSelect = True
        Me.AirframeDetailListView.gCurrCursor = Nothing
        Me.AirframeDetailListView.gCursorVisible = True
        Me.AirframeDetailListView.GridLines = True
        Me.AirframeDetailListView.HideSelection = False
        Me.AirframeDetailListView.Location = New System.Drawing.Point(7, 210)
        Me.AirframeDetailListView.MatchFont = True
        Me.AirframeDetailListView.Name = "AirframeDetailListView"
        Me.AirframeDetailListView.OwnerDraw = True
        Me.AirframeDetailListView.ShowItemToolTips = True
        Me.AirframeDetailListView.Size = New System.Drawing.Size(853, 120)
        Me.AirframeDetailListView.SmallImageList = Me.ItemStatusImageList
        Me.AirframeDetailListView.TabIndex = 24
        Me.AirframeDetailListView.UseCompatibleStateImageBehavior = False
        Me.AirframeDetailListView.View = System.Windows.Forms.View.Details
        Me.ColumnHeader99.Text = ""
        Me.ColumnHeader99.Width = 30
        Me.ColumnHeader98.Text = ""
        Me.ColumnHeader98.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader98.Width = 30
        Me.ColumnHeader97.Text = ""
        Me.ColumnHeader97.Width = 30
        Me.ItemNumberHeader.Text = "#"
        Me.ItemNumberHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ItemNumberHeader.Width = 50
        Me.ColumnHeader6.Text = "Item"
        Me.ColumnHeader6.Width = 190
        Me.ColumnHeader9.Text = "Type"
        Me.ColumnHeader9.Width = 50
        Me.ColumnHeader10.Text = "ATA"
        Me.ColumnHeader11.Text = "Location"
        Me.ColumnHeader12.Text = "Assy P/N"
        Me.ColumnHeader12.Width = 65
        Me.ColumnHeader13.Text = "Serial #"
        Me.ColumnHeader13.Width = 65
        Me.ColumnHeader14.Text = "Notes"
        Me.ColumnHeader14.Width = 220
        Me.ItemStatusImageList.ImageStream = CType(resources.GetObject("ItemStatusImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ItemStatusImageList.TransparentColor = System.Drawing.Color.Black
        Me.ItemStatusImageList.Images.SetKeyName(0, "flightstatus.png")
        Me.ItemStatusImageList.Images.SetKeyName(1, "userhighlight.png")
        Me.ItemStatusImageList.Images.SetKeyName(2, "on_condition.png")
        Me.ItemStatusImageList.Images.SetKeyName(3, "Exclamation.png")
        Me.ItemStatusImageList.Images.SetKeyName(4, "flightstatus_highlight.png")
        Me.edAirframeHourMeter.BackColor = System.Drawing.Color.Black
        Me.edAirframeHourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAirframeHourMeter.ForeColor = System.Drawing.Color.White
        Me.edAirframeHourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edAirframeHourMeter.Name = "edAirframeHourMeter"
        Me.edAirframeHourMeter.ReadOnly = True
        Me.edAirframeHourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edAirframeHourMeter.TabIndex = 22
        Me.edAirframeHourMeter.TabStop = False
        Me.edAirframeHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edAirframeSerialNum.BackColor = System.Drawing.Color.White
        Me.edAirframeSerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edAirframeSerialNum.MaxLength = 50
        Me.edAirframeSerialNum.Name = "edAirframeSerialNum"
        Me.edAirframeSerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edAirframeSerialNum.TabIndex = 20
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(486, 153)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 13)
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "Hour Meter"
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(25, 136)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Serial #"
        Me.AirframeGroupBox3.Controls.Add(Me.btnAirframeAddCycles)
        Me.AirframeGroupBox3.Controls.Add(Me.edAirframeTotalCycles)
        Me.AirframeGroupBox3.Controls.Add(Me.edAirframeAvgCyclesDay)
        Me.AirframeGroupBox3.Controls.Add(Me.Label24)
        Me.AirframeGroupBox3.Controls.Add(Me.Label25)
        Me.AirframeGroupBox3.Location = New System.Drawing.Point(351, 77)
        Me.AirframeGroupBox3.Name = "AirframeGroupBox3"
        Me.AirframeGroupBox3.Size = New System.Drawing.Size(173, 67)
        Me.AirframeGroupBox3.TabIndex = 16
        Me.AirframeGroupBox3.TabStop = False
        Me.btnAirframeAddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAirframeAddCycles.Location = New System.Drawing.Point(124, 16)
        Me.btnAirframeAddCycles.Name = "btnAirframeAddCycles"
        Me.btnAirframeAddCycles.Size = New System.Drawing.Size(46, 40)
        Me.btnAirframeAddCycles.TabIndex = 27
        Me.btnAirframeAddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeAddCycles, "Add Cycles")
        Me.btnAirframeAddCycles.UseVisualStyleBackColor = True
        Me.edAirframeTotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edAirframeTotalCycles.Location = New System.Drawing.Point(67, 38)
        Me.edAirframeTotalCycles.Name = "edAirframeTotalCycles"
        Me.edAirframeTotalCycles.ReadOnly = True
        Me.edAirframeTotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edAirframeTotalCycles.TabIndex = 3
        Me.edAirframeTotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edAirframeAvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edAirframeAvgCyclesDay.Location = New System.Drawing.Point(67, 15)
        Me.edAirframeAvgCyclesDay.MaxLength = 10
        Me.edAirframeAvgCyclesDay.Name = "edAirframeAvgCyclesDay"
        Me.edAirframeAvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edAirframeAvgCyclesDay.TabIndex = 2
        Me.edAirframeAvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(4, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Total Cycles"
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(2, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 32)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Avg Cycles/Day"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AirframeGroupBox1.Controls.Add(Me.Label20)
        Me.AirframeGroupBox1.Controls.Add(Me.btnAirframeAddModel)
        Me.AirframeGroupBox1.Controls.Add(Me.btnAirframeAddMfg)
        Me.AirframeGroupBox1.Controls.Add(Me.cbAirframeModel)
        Me.AirframeGroupBox1.Controls.Add(Me.cbAirframeMfg)
        Me.AirframeGroupBox1.Controls.Add(Me.Label21)
        Me.AirframeGroupBox1.Location = New System.Drawing.Point(285, 6)
        Me.AirframeGroupBox1.Name = "AirframeGroupBox1"
        Me.AirframeGroupBox1.Size = New System.Drawing.Size(355, 71)
        Me.AirframeGroupBox1.TabIndex = 14
        Me.AirframeGroupBox1.TabStop = False
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(10, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Manufacturer"
        Me.btnAirframeAddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAirframeAddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnAirframeAddModel.Name = "btnAirframeAddModel"
        Me.btnAirframeAddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnAirframeAddModel.TabIndex = 8
        Me.btnAirframeAddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeAddModel, "Add Custom Model")
        Me.btnAirframeAddModel.UseVisualStyleBackColor = True
        Me.btnAirframeAddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAirframeAddMfg.Location = New System.Drawing.Point(328, 13)
        Me.btnAirframeAddMfg.Name = "btnAirframeAddMfg"
        Me.btnAirframeAddMfg.Size = New System.Drawing.Size(22, 23)
        Me.btnAirframeAddMfg.TabIndex = 7
        Me.btnAirframeAddMfg.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeAddMfg, "Add Custom Manufacturer")
        Me.btnAirframeAddMfg.UseVisualStyleBackColor = True
        Me.cbAirframeModel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbAirframeModel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbAirframeModel.FormattingEnabled = True
        Me.cbAirframeModel.Location = New System.Drawing.Point(83, 40)
        Me.cbAirframeModel.Name = "cbAirframeModel"
        Me.cbAirframeModel.Size = New System.Drawing.Size(242, 21)
        Me.cbAirframeModel.TabIndex = 6
        Me.cbAirframeMfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbAirframeMfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbAirframeMfg.FormattingEnabled = True
        Me.cbAirframeMfg.Location = New System.Drawing.Point(83, 15)
        Me.cbAirframeMfg.Name = "cbAirframeMfg"
        Me.cbAirframeMfg.Size = New System.Drawing.Size(242, 21)
        Me.cbAirframeMfg.TabIndex = 5
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(42, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Model"
        Me.imgAirframe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgAirframe.Location = New System.Drawing.Point(7, 6)
        Me.imgAirframe.Name = "imgAirframe"
        Me.imgAirframe.Size = New System.Drawing.Size(168, 126)
        Me.imgAirframe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgAirframe.TabIndex = 23
        Me.imgAirframe.TabStop = False
        Me.imgAirframe.Tag = "NoSkin"
        Me.DetailEng1TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailEng1TabPage.Controls.Add(Me.GroupBox31)
        Me.DetailEng1TabPage.Controls.Add(Me.btnEng1DeleteItem)
        Me.DetailEng1TabPage.Controls.Add(Me.btnEng1EditItem)
        Me.DetailEng1TabPage.Controls.Add(Me.btnEng1AddItem)
        Me.DetailEng1TabPage.Controls.Add(Me.Eng1DetailListView)
        Me.DetailEng1TabPage.Controls.Add(Me.edEng1HourMeter)
        Me.DetailEng1TabPage.Controls.Add(Me.edEng1SerialNum)
        Me.DetailEng1TabPage.Controls.Add(Me.Label33)
        Me.DetailEng1TabPage.Controls.Add(Me.Label35)
        Me.DetailEng1TabPage.Controls.Add(Me.GroupBox1)
        Me.DetailEng1TabPage.Controls.Add(Me.GroupBox2)
        Me.DetailEng1TabPage.Controls.Add(Me.GroupBox3)
        Me.DetailEng1TabPage.Controls.Add(Me.imgEng1)
        Me.DetailEng1TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailEng1TabPage.Name = "DetailEng1TabPage"
        Me.DetailEng1TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailEng1TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailEng1TabPage.TabIndex = 1
        Me.DetailEng1TabPage.Text = "Eng1"
        Me.GroupBox31.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox31.Controls.Add(Me.PictureBox4)
        Me.GroupBox31.Controls.Add(Me.PictureBox5)
        Me.GroupBox31.Controls.Add(Me.PictureBox6)
        Me.GroupBox31.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox31.TabIndex = 41
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Legend"
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox4, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox4, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 2
        Me.PictureBox5.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox5, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox5, "Flight Status item which will appear on the Flight Status report.")
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox6, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox6, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
        Me.btnEng1DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng1DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng1DeleteItem.Enabled = False
        Me.btnEng1DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng1DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnEng1DeleteItem.Name = "btnEng1DeleteItem"
        Me.btnEng1DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng1DeleteItem.TabIndex = 40
        Me.btnEng1DeleteItem.Text = "Delete Selected Item"
        Me.btnEng1DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng1DeleteItem.UseVisualStyleBackColor = False
        Me.btnEng1EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng1EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng1EditItem.Enabled = False
        Me.btnEng1EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng1EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnEng1EditItem.Name = "btnEng1EditItem"
        Me.btnEng1EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng1EditItem.TabIndex = 39
        Me.btnEng1EditItem.Text = "Edit Selected Item"
        Me.btnEng1EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng1EditItem.UseVisualStyleBackColor = False
        Me.btnEng1AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng1AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng1AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng1AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnEng1AddItem.Name = "btnEng1AddItem"
        Me.btnEng1AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng1AddItem.TabIndex = 38
        Me.btnEng1AddItem.Text = "Add New Item"
        Me.btnEng1AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng1AddItem.UseVisualStyleBackColor = False
        Me.Eng1DetailListView.AllowDrop = True
        Me.Eng1DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Eng1DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScrollbar
        Me.Eng1DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Eng1DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Eng1DetailListView.ColorRows = False
        Me.Eng1DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader100, Me.ColumnHeader101, Me.ColumnHeader96, Me.ColumnHeader5, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31})
        Me.Eng1DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Eng1DetailListView.FullRowSelect = True
        Me.Eng1DetailListView.gCurrCursor = Nothing
        Me.Eng1DetailListView.gCursorVisible = True
        Me.Eng1DetailListView.GridLines = True
        Me.Eng1DetailListView.HideSelection = False
        Me.Eng1DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Eng1DetailListView.MatchFont = True
        Me.Eng1DetailListView.Name = "Eng1DetailListView"
        Me.Eng1DetailListView.OwnerDraw = True
        Me.Eng1DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Eng1DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Eng1DetailListView.TabIndex = 36
        Me.Eng1DetailListView.UseCompatibleStateImageBehavior = False
        Me.Eng1DetailListView.View = System.Windows.Forms.View.Details
        Me.ColumnHeader100.Text = ""
        Me.ColumnHeader100.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader100.Width = 30
        Me.ColumnHeader101.Text = ""
        Me.ColumnHeader101.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader101.Width = 30
        Me.ColumnHeader96.Text = ""
        Me.ColumnHeader96.Width = 30
        Me.ColumnHeader5.Text = "#"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 50
        Me.ColumnHeader25.Text = "Item"
        Me.ColumnHeader25.Width = 190
        Me.ColumnHeader26.Text = "Type"
        Me.ColumnHeader26.Width = 50
        Me.ColumnHeader27.Text = "ATA"
        Me.ColumnHeader28.Text = "Location"
        Me.ColumnHeader29.Text = "Assy P/N"
        Me.ColumnHeader29.Width = 65
        Me.ColumnHeader30.Text = "Serial #"
        Me.ColumnHeader30.Width = 65
        Me.ColumnHeader31.Text = "Notes"
        Me.ColumnHeader31.Width = 220
        Me.edEng1HourMeter.BackColor = System.Drawing.Color.Black
        Me.edEng1HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edEng1HourMeter.ForeColor = System.Drawing.Color.White
        Me.edEng1HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edEng1HourMeter.Name = "edEng1HourMeter"
        Me.edEng1HourMeter.ReadOnly = True
        Me.edEng1HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edEng1HourMeter.TabIndex = 34
        Me.edEng1HourMeter.TabStop = False
        Me.edEng1HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edEng1SerialNum.BackColor = System.Drawing.Color.White
        Me.edEng1SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edEng1SerialNum.MaxLength = 50
        Me.edEng1SerialNum.Name = "edEng1SerialNum"
        Me.edEng1SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edEng1SerialNum.TabIndex = 32
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(486, 153)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 13)
        Me.Label33.TabIndex = 31
        Me.Label33.Text = "Hour Meter"
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(25, 136)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Serial #"
        Me.GroupBox1.Controls.Add(Me.btnEng1AddCycles)
        Me.GroupBox1.Controls.Add(Me.edEng1TotalCycles)
        Me.GroupBox1.Controls.Add(Me.edEng1AvgCyclesDay)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.btnEng1AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng1AddCycles.Location = New System.Drawing.Point(148, 14)
        Me.btnEng1AddCycles.Name = "btnEng1AddCycles"
        Me.btnEng1AddCycles.Size = New System.Drawing.Size(45, 40)
        Me.btnEng1AddCycles.TabIndex = 27
        Me.btnEng1AddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnEng1AddCycles, "Add Cycles")
        Me.btnEng1AddCycles.UseVisualStyleBackColor = True
        Me.edEng1TotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edEng1TotalCycles.Location = New System.Drawing.Point(88, 38)
        Me.edEng1TotalCycles.Name = "edEng1TotalCycles"
        Me.edEng1TotalCycles.ReadOnly = True
        Me.edEng1TotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edEng1TotalCycles.TabIndex = 3
        Me.edEng1TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edEng1AvgCyclesDay.AcceptsReturn = True
        Me.edEng1AvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edEng1AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
        Me.edEng1AvgCyclesDay.MaxLength = 10
        Me.edEng1AvgCyclesDay.Name = "edEng1AvgCyclesDay"
        Me.edEng1AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng1AvgCyclesDay.TabIndex = 2
        Me.edEng1AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(23, 41)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 13)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "Total Cycles"
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(4, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Avg Cycles/Day"
        Me.GroupBox2.Controls.Add(Me.btnEng1AddHours)
        Me.GroupBox2.Controls.Add(Me.edEng1TotalHours)
        Me.GroupBox2.Controls.Add(Me.edEng1AvgHoursDay)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Location = New System.Drawing.Point(285, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(195, 67)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.btnEng1AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng1AddHours.Location = New System.Drawing.Point(145, 15)
        Me.btnEng1AddHours.Name = "btnEng1AddHours"
        Me.btnEng1AddHours.Size = New System.Drawing.Size(45, 40)
        Me.btnEng1AddHours.TabIndex = 26
        Me.btnEng1AddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnEng1AddHours, "Add Hours")
        Me.btnEng1AddHours.UseVisualStyleBackColor = True
        Me.edEng1TotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edEng1TotalHours.Location = New System.Drawing.Point(85, 38)
        Me.edEng1TotalHours.Name = "edEng1TotalHours"
        Me.edEng1TotalHours.ReadOnly = True
        Me.edEng1TotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edEng1TotalHours.TabIndex = 3
        Me.edEng1TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edEng1AvgHoursDay.AcceptsReturn = True
        Me.edEng1AvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edEng1AvgHoursDay.Location = New System.Drawing.Point(85, 15)
        Me.edEng1AvgHoursDay.MaxLength = 6
        Me.edEng1AvgHoursDay.Name = "edEng1AvgHoursDay"
        Me.edEng1AvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng1AvgHoursDay.TabIndex = 2
        Me.edEng1AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(21, 41)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 13)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Total Hours"
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(2, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(81, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Avg Hours/Day"
        Me.GroupBox3.Controls.Add(Me.btnEng1AddModel)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.cbEng1Model)
        Me.GroupBox3.Controls.Add(Me.cbEng1Mfg)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Location = New System.Drawing.Point(285, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(355, 71)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.btnEng1AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng1AddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnEng1AddModel.Name = "btnEng1AddModel"
        Me.btnEng1AddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnEng1AddModel.TabIndex = 8
        Me.btnEng1AddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnEng1AddModel, "Add Custom Model")
        Me.btnEng1AddModel.UseVisualStyleBackColor = True
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(328, 13)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 23)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.Button6, "Add Custom Manufacturer")
        Me.Button6.UseVisualStyleBackColor = True
        Me.cbEng1Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng1Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng1Model.FormattingEnabled = True
        Me.cbEng1Model.Location = New System.Drawing.Point(83, 40)
        Me.cbEng1Model.Name = "cbEng1Model"
        Me.cbEng1Model.Size = New System.Drawing.Size(242, 21)
        Me.cbEng1Model.TabIndex = 6
        Me.cbEng1Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbEng1Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEng1Mfg.FormattingEnabled = True
        Me.cbEng1Mfg.Location = New System.Drawing.Point(83, 15)
        Me.cbEng1Mfg.Name = "cbEng1Mfg"
        Me.cbEng1Mfg.Size = New System.Drawing.Size(242, 21)
        Me.cbEng1Mfg.TabIndex = 5
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(42, 43)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 13)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Model"
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(10, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Manufacturer"
        Me.imgEng1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng1.Location = New System.Drawing.Point(7, 6)
        Me.imgEng1.Name = "imgEng1"
        Me.imgEng1.Size = New System.Drawing.Size(211, 126)
        Me.imgEng1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng1.TabIndex = 35
        Me.imgEng1.TabStop = False
        Me.DetailEng2TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailEng2TabPage.Controls.Add(Me.GroupBox32)
        Me.DetailEng2TabPage.Controls.Add(Me.btnEng2DeleteItem)
        Me.DetailEng2TabPage.Controls.Add(Me.btnEng2EditItem)
        Me.DetailEng2TabPage.Controls.Add(Me.btnEng2AddItem)
        Me.DetailEng2TabPage.Controls.Add(Me.Eng2DetailListView)
        Me.DetailEng2TabPage.Controls.Add(Me.edEng2HourMeter)
        Me.DetailEng2TabPage.Controls.Add(Me.edEng2SerialNum)
        Me.DetailEng2TabPage.Controls.Add(Me.Label42)
        Me.DetailEng2TabPage.Controls.Add(Me.Label44)
        Me.DetailEng2TabPage.Controls.Add(Me.GroupBox4)
        Me.DetailEng2TabPage.Controls.Add(Me.GroupBox5)
        Me.DetailEng2TabPage.Controls.Add(Me.GroupBox6)
        Me.DetailEng2TabPage.Controls.Add(Me.imgEng2)
        Me.DetailEng2TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailEng2TabPage.Name = "DetailEng2TabPage"
        Me.DetailEng2TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailEng2TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailEng2TabPage.TabIndex = 2
        Me.DetailEng2TabPage.Text = "Eng2"
        Me.GroupBox32.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox32.Controls.Add(Me.PictureBox3)
        Me.GroupBox32.Controls.Add(Me.PictureBox8)
        Me.GroupBox32.Controls.Add(Me.PictureBox9)
        Me.GroupBox32.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox32.TabIndex = 55
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Legend"
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox3, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox3, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 2
        Me.PictureBox8.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox8, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox8, "Flight Status item which will appear on the Flight Status report.")
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 1
        Me.PictureBox9.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox9, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox9, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
        Me.btnEng2DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng2DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng2DeleteItem.Enabled = False
        Me.btnEng2DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng2DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnEng2DeleteItem.Name = "btnEng2DeleteItem"
        Me.btnEng2DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng2DeleteItem.TabIndex = 54
        Me.btnEng2DeleteItem.Text = "Delete Selected Item"
        Me.btnEng2DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng2DeleteItem.UseVisualStyleBackColor = False
        Me.btnEng2EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng2EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng2EditItem.Enabled = False
        Me.btnEng2EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng2EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnEng2EditItem.Name = "btnEng2EditItem"
        Me.btnEng2EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng2EditItem.TabIndex = 53
        Me.btnEng2EditItem.Text = "Edit Selected Item"
        Me.btnEng2EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng2EditItem.UseVisualStyleBackColor = False
        Me.btnEng2AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnEng2AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEng2AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnEng2AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnEng2AddItem.Name = "btnEng2AddItem"
        Me.btnEng2AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnEng2AddItem.TabIndex = 52
        Me.btnEng2AddItem.Text = "Add New Item"
        Me.btnEng2AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEng2AddItem.UseVisualStyleBackColor = False
        Me.Eng2DetailListView.AllowDrop = True
        Me.Eng2DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Eng2DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScrollbar
        Me.Eng2DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Eng2DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Eng2DetailListView.ColorRows = True
        Me.Eng2DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader102, Me.ColumnHeader104, Me.ColumnHeader103, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39})
        Me.Eng2DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Eng2DetailListView.FullRowSelect = True
        Me.Eng2DetailListView.gCurrCursor = Nothing
        Me.Eng2DetailListView.gCursorVisible = True
        Me.Eng2DetailListView.GridLines = True
        Me.Eng2DetailListView.HideSelection = False
        Me.Eng2DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Eng2DetailListView.MatchFont = True
        Me.Eng2DetailListView.Name = "Eng2DetailListView"
        Me.Eng2DetailListView.OwnerDraw = True
        Me.Eng2DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Eng2DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Eng2DetailListView.TabIndex = 51
        Me.Eng2DetailListView.UseCompatibleStateImageBehavior = False
        Me.Eng2DetailListView.View = System.Windows.Forms.View.Details
        Me.ColumnHeader102.Text = ""
        Me.ColumnHeader102.Width = 30
        Me.ColumnHeader104.Text = ""
        Me.ColumnHeader104.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader104.Width = 30
        Me.ColumnHeader103.Text = ""
        Me.ColumnHeader103.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader103.Width = 30
        Me.ColumnHeader32.Text = "#"
        Me.ColumnHeader32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader32.Width = 50
        Me.ColumnHeader33.Text = "Item"
        Me.ColumnHeader33.Width = 190
        Me.ColumnHeader34.Text = "Type"
        Me.ColumnHeader34.Width = 50
        Me.ColumnHeader35.Text = "ATA"
        Me.ColumnHeader36.Text = "Location"
        Me.ColumnHeader37.Text = "Assy P/N"
        Me.ColumnHeader37.Width = 65
        Me.ColumnHeader38.Text = "Serial #"
        Me.ColumnHeader38.Width = 65
        Me.ColumnHeader39.Text = "Notes"
        Me.ColumnHeader39.Width = 220
        Me.edEng2HourMeter.BackColor = System.Drawing.Color.Black
        Me.edEng2HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edEng2HourMeter.ForeColor = System.Drawing.Color.White
        Me.edEng2HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edEng2HourMeter.Name = "edEng2HourMeter"
        Me.edEng2HourMeter.ReadOnly = True
        Me.edEng2HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edEng2HourMeter.TabIndex = 49
        Me.edEng2HourMeter.TabStop = False
        Me.edEng2HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edEng2SerialNum.BackColor = System.Drawing.Color.White
        Me.edEng2SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edEng2SerialNum.MaxLength = 50
        Me.edEng2SerialNum.Name = "edEng2SerialNum"
        Me.edEng2SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edEng2SerialNum.TabIndex = 47
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(486, 153)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(60, 13)
        Me.Label42.TabIndex = 46
        Me.Label42.Text = "Hour Meter"
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(25, 136)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(43, 13)
        Me.Label44.TabIndex = 44
        Me.Label44.Text = "Serial #"
        Me.GroupBox4.Controls.Add(Me.btnEng2AddCycles)
        Me.GroupBox4.Controls.Add(Me.edEng2TotalCycles)
        Me.GroupBox4.Controls.Add(Me.edEng2AvgCyclesDay)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        Me.btnEng2AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng2AddCycles.Location = New System.Drawing.Point(148, 14)
        Me.btnEng2AddCycles.Name = "btnEng2AddCycles"
        Me.btnEng2AddCycles.Size = New System.Drawing.Size(45, 40)
        Me.btnEng2AddCycles.TabIndex = 27
        Me.btnEng2AddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnEng2AddCycles, "Add Cycles")
        Me.btnEng2AddCycles.UseVisualStyleBackColor = True
        Me.edEng2TotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edEng2TotalCycles.Location = New System.Drawing.Point(88, 38)
        Me.edEng2TotalCycles.Name = "edEng2TotalCycles"
        Me.edEng2TotalCycles.ReadOnly = True
        Me.edEng2TotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edEng2TotalCycles.TabIndex = 3
        Me.edEng2TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edEng2AvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edEng2AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
        Me.edEng2AvgCyclesDay.MaxLength = 10
        Me.edEng2AvgCyclesDay.Name = "edEng2AvgCyclesDay"
        Me.edEng2AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edEng2AvgCyclesDay.TabIndex = 2
        Me.edEng2AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(23, 41)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Total Cycles"
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(4, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(84, 13)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Avg Cycles/Day"
        Me.GroupBox5.Controls.Add(Me.btnEng2AddHours)
        Me.GroupBox5.Controls.Add(Me.edEng2TotalHours)
        Me.GroupBox5.Controls.Add(Me.edEng2AvgHoursDay)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Location = New System.Drawing.Point(285, 78)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(195, 67)
        Me.GroupBox5.TabIndex = 42
        Me.GroupBox5.TabStop = False
        Me.btnEng2AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEng2AddHours.Location = New System.Drawing.Point(145, 15)
        Me.btnEng2AddHours.Name = "btnEng2AddHours"
        Me.btnEng2AddHours.Size = New System.Drawing.Size(45, 40)
        Me.btnEng2AddHours.TabIndex = 26
        Me.btnEng2AddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnEng2AddHours, "Add Hours")
        Me.btnEng2AddHours.UseVisualStyleBackColor = True
        Me.edEng2TotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edEng2TotalHours.Location = New System.Drawing.Point(85, 38)
        Me.edEng2TotalHours.Name = "edEng2TotalHours"
        Me.edEng2TotalHours.ReadOnly = True
        Me.edEng2TotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edEng2TotalHours.TabIndex = 3
        Me.edEng2TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edEng2AvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edEng2AvgHoursDay.Location = New System.Drawing.Point(85, 15)
    End Sub

End Class
