Imports System.Diagnostics
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Threading.Thread
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports LicenseApps

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalvoNia))
        Me.PictureBox18.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 1
        Me.PictureBox18.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox18, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention t" & _
                "o it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox18, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention t" & _
                "o it.")
        '
        'btnProp1DeleteItem
        '
        Me.btnProp1DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp1DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp1DeleteItem.Enabled = False
        Me.btnProp1DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp1DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnProp1DeleteItem.Name = "btnProp1DeleteItem"
        Me.btnProp1DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp1DeleteItem.TabIndex = 54
        Me.btnProp1DeleteItem.Text = "Delete Selected Item"
        Me.btnProp1DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp1DeleteItem.UseVisualStyleBackColor = False
        '
        'btnProp1EditItem
        '
        Me.btnProp1EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp1EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp1EditItem.Enabled = False
        Me.btnProp1EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp1EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnProp1EditItem.Name = "btnProp1EditItem"
        Me.btnProp1EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp1EditItem.TabIndex = 53
        Me.btnProp1EditItem.Text = "Edit Selected Item"
        Me.btnProp1EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp1EditItem.UseVisualStyleBackColor = False
        '
        'btnProp1AddItem
        '
        Me.btnProp1AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp1AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp1AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp1AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnProp1AddItem.Name = "btnProp1AddItem"
        Me.btnProp1AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp1AddItem.TabIndex = 52
        Me.btnProp1AddItem.Text = "Add New Item"
        Me.btnProp1AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp1AddItem.UseVisualStyleBackColor = False
        '
        'Prop1DetailListView
        '
        Me.Prop1DetailListView.AllowDrop = True
        Me.Prop1DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Prop1DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScroll
        Me.Prop1DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Prop1DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Prop1DetailListView.ColorRows = True
        Me.Prop1DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader111, Me.ColumnHeader113, Me.ColumnHeader112, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader61, Me.ColumnHeader62, Me.ColumnHeader63})
        Me.Prop1DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Prop1DetailListView.FullRowSelect = True
        Me.Prop1DetailListView.gCurrCursor = Nothing
        Me.Prop1DetailListView.gCursorVisible = True
        Me.Prop1DetailListView.GridLines = True
        Me.Prop1DetailListView.HideSelection = False
        Me.Prop1DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Prop1DetailListView.MatchFont = True
        Me.Prop1DetailListView.Name = "Prop1DetailListView"
        Me.Prop1DetailListView.OwnerDraw = True
        Me.Prop1DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Prop1DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Prop1DetailListView.TabIndex = 51
        Me.Prop1DetailListView.UseCompatibleStateImageBehavior = False
        Me.Prop1DetailListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader111
        '
        Me.ColumnHeader111.Text = ""
        Me.ColumnHeader111.Width = 30
        '
        'ColumnHeader113
        '
        Me.ColumnHeader113.Text = ""
        Me.ColumnHeader113.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader113.Width = 30
        '
        'ColumnHeader112
        '
        Me.ColumnHeader112.Text = ""
        Me.ColumnHeader112.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader112.Width = 30
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "#"
        Me.ColumnHeader56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader56.Width = 50
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "Item"
        Me.ColumnHeader57.Width = 190
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "Type"
        Me.ColumnHeader58.Width = 50
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "ATA"
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "Location"
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "Assy P/N"
        Me.ColumnHeader61.Width = 65
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "Serial #"
        Me.ColumnHeader62.Width = 65
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "Notes"
        Me.ColumnHeader63.Width = 220
        '
        'edProp1HourMeter
        '
        Me.edProp1HourMeter.BackColor = System.Drawing.Color.Black
        Me.edProp1HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edProp1HourMeter.ForeColor = System.Drawing.Color.White
        Me.edProp1HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edProp1HourMeter.Name = "edProp1HourMeter"
        Me.edProp1HourMeter.ReadOnly = True
        Me.edProp1HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edProp1HourMeter.TabIndex = 49
        Me.edProp1HourMeter.TabStop = False
        Me.edProp1HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp1SerialNum
        '
        Me.edProp1SerialNum.BackColor = System.Drawing.Color.White
        Me.edProp1SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edProp1SerialNum.MaxLength = 50
        Me.edProp1SerialNum.Name = "edProp1SerialNum"
        Me.edProp1SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edProp1SerialNum.TabIndex = 47
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(486, 153)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(60, 13)
        Me.Label69.TabIndex = 46
        Me.Label69.Text = "Hour Meter"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(25, 136)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(43, 13)
        Me.Label71.TabIndex = 44
        Me.Label71.Text = "Serial #"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnProp1AddCycles)
        Me.GroupBox13.Controls.Add(Me.edProp1TotalCycles)
        Me.GroupBox13.Controls.Add(Me.edProp1AvgCyclesDay)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox13.TabIndex = 43
        Me.GroupBox13.TabStop = False
        '
        'btnProp1AddCycles
        '
        Me.btnProp1AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp1AddCycles.Location = New System.Drawing.Point(148, 14)
        Me.btnProp1AddCycles.Name = "btnProp1AddCycles"
        Me.btnProp1AddCycles.Size = New System.Drawing.Size(45, 40)
        Me.btnProp1AddCycles.TabIndex = 27
        Me.btnProp1AddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnProp1AddCycles, "Add Cycles")
        Me.btnProp1AddCycles.UseVisualStyleBackColor = True
        '
        'edProp1TotalCycles
        '
        Me.edProp1TotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edProp1TotalCycles.Location = New System.Drawing.Point(88, 38)
        Me.edProp1TotalCycles.Name = "edProp1TotalCycles"
        Me.edProp1TotalCycles.ReadOnly = True
        Me.edProp1TotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edProp1TotalCycles.TabIndex = 3
        Me.edProp1TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp1AvgCyclesDay
        '
        Me.edProp1AvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edProp1AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
        Me.edProp1AvgCyclesDay.MaxLength = 10
        Me.edProp1AvgCyclesDay.Name = "edProp1AvgCyclesDay"
        Me.edProp1AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edProp1AvgCyclesDay.TabIndex = 2
        Me.edProp1AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(23, 41)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(65, 13)
        Me.Label72.TabIndex = 1
        Me.Label72.Text = "Total Cycles"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(4, 18)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(84, 13)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Avg Cycles/Day"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnProp1AddHours)
        Me.GroupBox14.Controls.Add(Me.edProp1TotalHours)
        Me.GroupBox14.Controls.Add(Me.edProp1AvgHoursDay)
        Me.GroupBox14.Controls.Add(Me.Label74)
        Me.GroupBox14.Controls.Add(Me.Label75)
        Me.GroupBox14.Location = New System.Drawing.Point(285, 78)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(195, 67)
        Me.GroupBox14.TabIndex = 42
        Me.GroupBox14.TabStop = False
        '
        'btnProp1AddHours
        '
        Me.btnProp1AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp1AddHours.Location = New System.Drawing.Point(145, 15)
        Me.btnProp1AddHours.Name = "btnProp1AddHours"
        Me.btnProp1AddHours.Size = New System.Drawing.Size(45, 40)
        Me.btnProp1AddHours.TabIndex = 26
        Me.btnProp1AddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnProp1AddHours, "Add Hours")
        Me.btnProp1AddHours.UseVisualStyleBackColor = True
        '
        'edProp1TotalHours
        '
        Me.edProp1TotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edProp1TotalHours.Location = New System.Drawing.Point(85, 38)
        Me.edProp1TotalHours.Name = "edProp1TotalHours"
        Me.edProp1TotalHours.ReadOnly = True
        Me.edProp1TotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edProp1TotalHours.TabIndex = 3
        Me.edProp1TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp1AvgHoursDay
        '
        Me.edProp1AvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edProp1AvgHoursDay.Location = New System.Drawing.Point(85, 15)
        Me.edProp1AvgHoursDay.MaxLength = 6
        Me.edProp1AvgHoursDay.Name = "edProp1AvgHoursDay"
        Me.edProp1AvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edProp1AvgHoursDay.TabIndex = 2
        Me.edProp1AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(21, 41)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(62, 13)
        Me.Label74.TabIndex = 1
        Me.Label74.Text = "Total Hours"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(2, 18)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(81, 13)
        Me.Label75.TabIndex = 0
        Me.Label75.Text = "Avg Hours/Day"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.btnProp1AddModel)
        Me.GroupBox15.Controls.Add(Me.btnProp1AddMfg)
        Me.GroupBox15.Controls.Add(Me.cbProp1Model)
        Me.GroupBox15.Controls.Add(Me.cbProp1Mfg)
        Me.GroupBox15.Controls.Add(Me.Label76)
        Me.GroupBox15.Controls.Add(Me.Label77)
        Me.GroupBox15.Location = New System.Drawing.Point(285, 6)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(355, 71)
        Me.GroupBox15.TabIndex = 41
        Me.GroupBox15.TabStop = False
        '
        'btnProp1AddModel
        '
        Me.btnProp1AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp1AddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnProp1AddModel.Name = "btnProp1AddModel"
        Me.btnProp1AddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnProp1AddModel.TabIndex = 8
        Me.btnProp1AddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnProp1AddModel, "Add Custom Model")
        Me.btnProp1AddModel.UseVisualStyleBackColor = True
        '
        'btnProp1AddMfg
        '
        Me.btnProp1AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp1AddMfg.Location = New System.Drawing.Point(328, 13)
        Me.btnProp1AddMfg.Name = "btnProp1AddMfg"
        Me.btnProp1AddMfg.Size = New System.Drawing.Size(22, 23)
        Me.btnProp1AddMfg.TabIndex = 7
        Me.btnProp1AddMfg.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnProp1AddMfg, "Add Custom Manufacturer")
        Me.btnProp1AddMfg.UseVisualStyleBackColor = True
        '
        'cbProp1Model
        '
        Me.cbProp1Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbProp1Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbProp1Model.FormattingEnabled = True
        Me.cbProp1Model.Location = New System.Drawing.Point(83, 40)
        Me.cbProp1Model.Name = "cbProp1Model"
        Me.cbProp1Model.Size = New System.Drawing.Size(242, 21)
        Me.cbProp1Model.TabIndex = 6
        '
        'cbProp1Mfg
        '
        Me.cbProp1Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbProp1Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbProp1Mfg.FormattingEnabled = True
        Me.cbProp1Mfg.Location = New System.Drawing.Point(83, 15)
        Me.cbProp1Mfg.Name = "cbProp1Mfg"
        Me.cbProp1Mfg.Size = New System.Drawing.Size(242, 21)
        Me.cbProp1Mfg.TabIndex = 5
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(42, 43)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(36, 13)
        Me.Label76.TabIndex = 1
        Me.Label76.Text = "Model"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(10, 18)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(70, 13)
        Me.Label77.TabIndex = 0
        Me.Label77.Text = "Manufacturer"
        '
        'imgProp1
        '
        Me.imgProp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgProp1.Location = New System.Drawing.Point(7, 6)
        Me.imgProp1.Name = "imgProp1"
        Me.imgProp1.Size = New System.Drawing.Size(211, 126)
        Me.imgProp1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProp1.TabIndex = 50
        Me.imgProp1.TabStop = False
        '
        'DetailProp2TabPage
        '
        Me.DetailProp2TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailProp2TabPage.Controls.Add(Me.GroupBox36)
        Me.DetailProp2TabPage.Controls.Add(Me.btnProp2DeleteItem)
        Me.DetailProp2TabPage.Controls.Add(Me.btnProp2EditItem)
        Me.DetailProp2TabPage.Controls.Add(Me.btnProp2AddItem)
        Me.DetailProp2TabPage.Controls.Add(Me.Prop2DetailListView)
        Me.DetailProp2TabPage.Controls.Add(Me.edProp2HourMeter)
        Me.DetailProp2TabPage.Controls.Add(Me.edProp2SerialNum)
        Me.DetailProp2TabPage.Controls.Add(Me.Label78)
        Me.DetailProp2TabPage.Controls.Add(Me.Label80)
        Me.DetailProp2TabPage.Controls.Add(Me.GroupBox16)
        Me.DetailProp2TabPage.Controls.Add(Me.GroupBox17)
        Me.DetailProp2TabPage.Controls.Add(Me.GroupBox18)
        Me.DetailProp2TabPage.Controls.Add(Me.imgProp2)
        Me.DetailProp2TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailProp2TabPage.Name = "DetailProp2TabPage"
        Me.DetailProp2TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailProp2TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailProp2TabPage.TabIndex = 6
        Me.DetailProp2TabPage.Text = "Prop2"
        '
        'GroupBox36
        '
        Me.GroupBox36.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox36.Controls.Add(Me.PictureBox19)
        Me.GroupBox36.Controls.Add(Me.PictureBox20)
        Me.GroupBox36.Controls.Add(Me.PictureBox21)
        Me.GroupBox36.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox36.TabIndex = 55
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Legend"
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 4
        Me.PictureBox19.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox19, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox19, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        '
        'PictureBox20
        '
        Me.PictureBox20.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 2
        Me.PictureBox20.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox20, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox20, "Flight Status item which will appear on the Flight Status report.")
        '
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 1
        Me.PictureBox21.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox21, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention t" & _
                "o it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox21, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention t" & _
                "o it.")
        '
        'btnProp2DeleteItem
        '
        Me.btnProp2DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp2DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp2DeleteItem.Enabled = False
        Me.btnProp2DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp2DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnProp2DeleteItem.Name = "btnProp2DeleteItem"
        Me.btnProp2DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp2DeleteItem.TabIndex = 54
        Me.btnProp2DeleteItem.Text = "Delete Selected Item"
        Me.btnProp2DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp2DeleteItem.UseVisualStyleBackColor = False
        '
        'btnProp2EditItem
        '
        Me.btnProp2EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp2EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp2EditItem.Enabled = False
        Me.btnProp2EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp2EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnProp2EditItem.Name = "btnProp2EditItem"
        Me.btnProp2EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp2EditItem.TabIndex = 53
        Me.btnProp2EditItem.Text = "Edit Selected Item"
        Me.btnProp2EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp2EditItem.UseVisualStyleBackColor = False
        '
        'btnProp2AddItem
        '
        Me.btnProp2AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp2AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp2AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp2AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnProp2AddItem.Name = "btnProp2AddItem"
        Me.btnProp2AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp2AddItem.TabIndex = 52
        Me.btnProp2AddItem.Text = "Add New Item"
        Me.btnProp2AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp2AddItem.UseVisualStyleBackColor = False
        '
        'Prop2DetailListView
        '
        Me.Prop2DetailListView.AllowDrop = True
        Me.Prop2DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Prop2DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScroll
        Me.Prop2DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Prop2DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Prop2DetailListView.ColorRows = True
        Me.Prop2DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader114, Me.ColumnHeader116, Me.ColumnHeader115, Me.ColumnHeader64, Me.ColumnHeader65, Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader71})
        Me.Prop2DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Prop2DetailListView.FullRowSelect = True
        Me.Prop2DetailListView.gCurrCursor = Nothing
        Me.Prop2DetailListView.gCursorVisible = True
        Me.Prop2DetailListView.GridLines = True
        Me.Prop2DetailListView.HideSelection = False
        Me.Prop2DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Prop2DetailListView.MatchFont = True
        Me.Prop2DetailListView.Name = "Prop2DetailListView"
        Me.Prop2DetailListView.OwnerDraw = True
        Me.Prop2DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Prop2DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Prop2DetailListView.TabIndex = 51
        Me.Prop2DetailListView.UseCompatibleStateImageBehavior = False
        Me.Prop2DetailListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader114
        '
        Me.ColumnHeader114.Text = ""
        Me.ColumnHeader114.Width = 30
        '
        'ColumnHeader116
        '
        Me.ColumnHeader116.Text = ""
        Me.ColumnHeader116.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader116.Width = 30
        '
        'ColumnHeader115
        '
        Me.ColumnHeader115.Text = ""
        Me.ColumnHeader115.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader115.Width = 30
        '
        'ColumnHeader64
        '
        Me.ColumnHeader64.Text = "#"
        Me.ColumnHeader64.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader64.Width = 50
        '
        'ColumnHeader65
        '
        Me.ColumnHeader65.Text = "Item"
        Me.ColumnHeader65.Width = 190
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "Type"
        Me.ColumnHeader66.Width = 50
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "ATA"
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "Location"
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Assy P/N"
        Me.ColumnHeader69.Width = 65
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Serial #"
        Me.ColumnHeader70.Width = 65
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Notes"
        Me.ColumnHeader71.Width = 220
        '
        'edProp2HourMeter
        '
        Me.edProp2HourMeter.BackColor = System.Drawing.Color.Black
        Me.edProp2HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edProp2HourMeter.ForeColor = System.Drawing.Color.White
        Me.edProp2HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edProp2HourMeter.Name = "edProp2HourMeter"
        Me.edProp2HourMeter.ReadOnly = True
        Me.edProp2HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edProp2HourMeter.TabIndex = 49
        Me.edProp2HourMeter.TabStop = False
        Me.edProp2HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp2SerialNum
        '
        Me.edProp2SerialNum.BackColor = System.Drawing.Color.White
        Me.edProp2SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edProp2SerialNum.MaxLength = 50
        Me.edProp2SerialNum.Name = "edProp2SerialNum"
        Me.edProp2SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edProp2SerialNum.TabIndex = 47
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(486, 153)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(60, 13)
        Me.Label78.TabIndex = 46
        Me.Label78.Text = "Hour Meter"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(25, 136)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(43, 13)
        Me.Label80.TabIndex = 44
        Me.Label80.Text = "Serial #"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.btnProp2AddCycles)
        Me.GroupBox16.Controls.Add(Me.edProp2TotalCycles)
        Me.GroupBox16.Controls.Add(Me.edProp2AvgCyclesDay)
        Me.GroupBox16.Controls.Add(Me.Label81)
        Me.GroupBox16.Controls.Add(Me.Label82)
        Me.GroupBox16.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox16.TabIndex = 43
        Me.GroupBox16.TabStop = False
        '
        'btnProp2AddCycles
        '
        Me.btnProp2AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp2AddCycles.Location = New System.Drawing.Point(148, 14)
        Me.btnProp2AddCycles.Name = "btnProp2AddCycles"
        Me.btnProp2AddCycles.Size = New System.Drawing.Size(45, 40)
        Me.btnProp2AddCycles.TabIndex = 27
        Me.btnProp2AddCycles.Text = "Add Cycles"
        Me.AirframeToolTip.SetToolTip(Me.btnProp2AddCycles, "Add Cycles")
        Me.btnProp2AddCycles.UseVisualStyleBackColor = True
        '
        'edProp2TotalCycles
        '
        Me.edProp2TotalCycles.BackColor = System.Drawing.SystemColors.Control
        Me.edProp2TotalCycles.Location = New System.Drawing.Point(88, 38)
        Me.edProp2TotalCycles.Name = "edProp2TotalCycles"
        Me.edProp2TotalCycles.ReadOnly = True
        Me.edProp2TotalCycles.Size = New System.Drawing.Size(55, 20)
        Me.edProp2TotalCycles.TabIndex = 3
        Me.edProp2TotalCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp2AvgCyclesDay
        '
        Me.edProp2AvgCyclesDay.BackColor = System.Drawing.Color.White
        Me.edProp2AvgCyclesDay.Location = New System.Drawing.Point(88, 15)
        Me.edProp2AvgCyclesDay.MaxLength = 10
        Me.edProp2AvgCyclesDay.Name = "edProp2AvgCyclesDay"
        Me.edProp2AvgCyclesDay.Size = New System.Drawing.Size(55, 20)
        Me.edProp2AvgCyclesDay.TabIndex = 2
        Me.edProp2AvgCyclesDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(23, 41)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(65, 13)
        Me.Label81.TabIndex = 1
        Me.Label81.Text = "Total Cycles"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Location = New System.Drawing.Point(4, 18)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(84, 13)
        Me.Label82.TabIndex = 0
        Me.Label82.Text = "Avg Cycles/Day"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.btnProp2AddHours)
        Me.GroupBox17.Controls.Add(Me.edProp2TotalHours)
        Me.GroupBox17.Controls.Add(Me.edProp2AvgHoursDay)
        Me.GroupBox17.Controls.Add(Me.Label83)
        Me.GroupBox17.Controls.Add(Me.Label84)
        Me.GroupBox17.Location = New System.Drawing.Point(285, 78)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(195, 67)
        Me.GroupBox17.TabIndex = 42
        Me.GroupBox17.TabStop = False
        '
        'btnProp2AddHours
        '
        Me.btnProp2AddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp2AddHours.Location = New System.Drawing.Point(145, 15)
        Me.btnProp2AddHours.Name = "btnProp2AddHours"
        Me.btnProp2AddHours.Size = New System.Drawing.Size(45, 40)
        Me.btnProp2AddHours.TabIndex = 26
        Me.btnProp2AddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnProp2AddHours, "Add Hours")
        Me.btnProp2AddHours.UseVisualStyleBackColor = True
        '
        'edProp2TotalHours
        '
        Me.edProp2TotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edProp2TotalHours.Location = New System.Drawing.Point(85, 38)
        Me.edProp2TotalHours.Name = "edProp2TotalHours"
        Me.edProp2TotalHours.ReadOnly = True
        Me.edProp2TotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edProp2TotalHours.TabIndex = 3
        Me.edProp2TotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp2AvgHoursDay
        '
        Me.edProp2AvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edProp2AvgHoursDay.Location = New System.Drawing.Point(85, 15)
        Me.edProp2AvgHoursDay.MaxLength = 6
        Me.edProp2AvgHoursDay.Name = "edProp2AvgHoursDay"
        Me.edProp2AvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edProp2AvgHoursDay.TabIndex = 2
        Me.edProp2AvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(21, 41)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(62, 13)
        Me.Label83.TabIndex = 1
        Me.Label83.Text = "Total Hours"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(2, 18)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(81, 13)
        Me.Label84.TabIndex = 0
        Me.Label84.Text = "Avg Hours/Day"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.btnProp2AddModel)
        Me.GroupBox18.Controls.Add(Me.btnProp2AddMfg)
        Me.GroupBox18.Controls.Add(Me.cbProp2Model)
        Me.GroupBox18.Controls.Add(Me.cbProp2Mfg)
        Me.GroupBox18.Controls.Add(Me.Label85)
        Me.GroupBox18.Controls.Add(Me.Label86)
        Me.GroupBox18.Location = New System.Drawing.Point(285, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(355, 71)
        Me.GroupBox18.TabIndex = 41
        Me.GroupBox18.TabStop = False
        '
        'btnProp2AddModel
        '
        Me.btnProp2AddModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp2AddModel.Location = New System.Drawing.Point(328, 38)
        Me.btnProp2AddModel.Name = "btnProp2AddModel"
        Me.btnProp2AddModel.Size = New System.Drawing.Size(22, 23)
        Me.btnProp2AddModel.TabIndex = 8
        Me.btnProp2AddModel.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnProp2AddModel, "Add Custom Model")
        Me.btnProp2AddModel.UseVisualStyleBackColor = True
        '
        'btnProp2AddMfg
        '
        Me.btnProp2AddMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProp2AddMfg.Location = New System.Drawing.Point(328, 13)
        Me.btnProp2AddMfg.Name = "btnProp2AddMfg"
        Me.btnProp2AddMfg.Size = New System.Drawing.Size(22, 23)
        Me.btnProp2AddMfg.TabIndex = 7
        Me.btnProp2AddMfg.Text = "+"
        Me.AirframeToolTip.SetToolTip(Me.btnProp2AddMfg, "Add Custom Manufacturer")
        Me.btnProp2AddMfg.UseVisualStyleBackColor = True
        '
        'cbProp2Model
        '
        Me.cbProp2Model.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbProp2Model.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbProp2Model.FormattingEnabled = True
        Me.cbProp2Model.Location = New System.Drawing.Point(83, 40)
        Me.cbProp2Model.Name = "cbProp2Model"
        Me.cbProp2Model.Size = New System.Drawing.Size(242, 21)
        Me.cbProp2Model.TabIndex = 6
        '
        'cbProp2Mfg
        '
        Me.cbProp2Mfg.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbProp2Mfg.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbProp2Mfg.FormattingEnabled = True
        Me.cbProp2Mfg.Location = New System.Drawing.Point(83, 15)
        Me.cbProp2Mfg.Name = "cbProp2Mfg"
        Me.cbProp2Mfg.Size = New System.Drawing.Size(242, 21)
        Me.cbProp2Mfg.TabIndex = 5
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(42, 43)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(36, 13)
        Me.Label85.TabIndex = 1
        Me.Label85.Text = "Model"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(10, 18)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 13)
        Me.Label86.TabIndex = 0
        Me.Label86.Text = "Manufacturer"
        '
        'imgProp2
        '
        Me.imgProp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgProp2.Location = New System.Drawing.Point(7, 6)
        Me.imgProp2.Name = "imgProp2"
        Me.imgProp2.Size = New System.Drawing.Size(211, 126)
        Me.imgProp2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProp2.TabIndex = 50
        Me.imgProp2.TabStop = False
        '
        'DetailProp3TabPage
        '
        Me.DetailProp3TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailProp3TabPage.Controls.Add(Me.GroupBox37)
        Me.DetailProp3TabPage.Controls.Add(Me.btnProp3DeleteItem)
        Me.DetailProp3TabPage.Controls.Add(Me.btnProp3EditItem)
        Me.DetailProp3TabPage.Controls.Add(Me.btnProp3AddItem)
        Me.DetailProp3TabPage.Controls.Add(Me.Prop3DetailListView)
        Me.DetailProp3TabPage.Controls.Add(Me.edProp3HourMeter)
        Me.DetailProp3TabPage.Controls.Add(Me.edProp3SerialNum)
        Me.DetailProp3TabPage.Controls.Add(Me.Label87)
        Me.DetailProp3TabPage.Controls.Add(Me.Label89)
        Me.DetailProp3TabPage.Controls.Add(Me.GroupBox19)
        Me.DetailProp3TabPage.Controls.Add(Me.GroupBox20)
        Me.DetailProp3TabPage.Controls.Add(Me.GroupBox21)
        Me.DetailProp3TabPage.Controls.Add(Me.imgProp3)
        Me.DetailProp3TabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailProp3TabPage.Name = "DetailProp3TabPage"
        Me.DetailProp3TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailProp3TabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailProp3TabPage.TabIndex = 7
        Me.DetailProp3TabPage.Text = "Prop3"
        '
        'GroupBox37
        '
        Me.GroupBox37.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox37.Controls.Add(Me.PictureBox22)
        Me.GroupBox37.Controls.Add(Me.PictureBox23)
        Me.GroupBox37.Controls.Add(Me.PictureBox24)
        Me.GroupBox37.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox37.TabIndex = 55
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Legend"
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 4
        Me.PictureBox22.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox22, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox22, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        '
        'PictureBox23
        '
        Me.PictureBox23.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 2
        Me.PictureBox23.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox23, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox23, "Flight Status item which will appear on the Flight Status report.")
        '
        'PictureBox24
        '
        Me.PictureBox24.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 1
        Me.PictureBox24.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox24, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention t" & _
                "o it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox24, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention t" & _
                "o it.")
        '
        'btnProp3DeleteItem
        '
        Me.btnProp3DeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp3DeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp3DeleteItem.Enabled = False
        Me.btnProp3DeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp3DeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnProp3DeleteItem.Name = "btnProp3DeleteItem"
        Me.btnProp3DeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp3DeleteItem.TabIndex = 54
        Me.btnProp3DeleteItem.Text = "Delete Selected Item"
        Me.btnProp3DeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp3DeleteItem.UseVisualStyleBackColor = False
        '
        'btnProp3EditItem
        '
        Me.btnProp3EditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp3EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp3EditItem.Enabled = False
        Me.btnProp3EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp3EditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnProp3EditItem.Name = "btnProp3EditItem"
        Me.btnProp3EditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp3EditItem.TabIndex = 53
        Me.btnProp3EditItem.Text = "Edit Selected Item"
        Me.btnProp3EditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp3EditItem.UseVisualStyleBackColor = False
        '
        'btnProp3AddItem
        '
        Me.btnProp3AddItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProp3AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProp3AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnProp3AddItem.Location = New System.Drawing.Point(7, 181)
        Me.btnProp3AddItem.Name = "btnProp3AddItem"
        Me.btnProp3AddItem.Size = New System.Drawing.Size(124, 23)
        Me.btnProp3AddItem.TabIndex = 52
        Me.btnProp3AddItem.Text = "Add New Item"
        Me.btnProp3AddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnProp3AddItem.UseVisualStyleBackColor = False
        '
        'Prop3DetailListView
        '
        Me.Prop3DetailListView.AllowDrop = True
        Me.Prop3DetailListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Prop3DetailListView.AutoScroll = gListviewControl.gListView.eAutoScroll.VScroll
        Me.Prop3DetailListView.ColorRowA = System.Drawing.Color.White
        Me.Prop3DetailListView.ColorRowB = System.Drawing.Color.Beige
        Me.Prop3DetailListView.ColorRows = True
        Me.Prop3DetailListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader117, Me.ColumnHeader119, Me.ColumnHeader118, Me.ColumnHeader72, Me.ColumnHeader73, Me.ColumnHeader74, Me.ColumnHeader75, Me.ColumnHeader76, Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader79})
        Me.Prop3DetailListView.DropBarColor = System.Drawing.Color.Red
        Me.Prop3DetailListView.FullRowSelect = True
        Me.Prop3DetailListView.gCurrCursor = Nothing
        Me.Prop3DetailListView.gCursorVisible = True
        Me.Prop3DetailListView.GridLines = True
        Me.Prop3DetailListView.HideSelection = False
        Me.Prop3DetailListView.Location = New System.Drawing.Point(7, 210)
        Me.Prop3DetailListView.MatchFont = True
        Me.Prop3DetailListView.Name = "Prop3DetailListView"
        Me.Prop3DetailListView.OwnerDraw = True
        Me.Prop3DetailListView.Size = New System.Drawing.Size(853, 120)
        Me.Prop3DetailListView.SmallImageList = Me.ItemStatusImageList
        Me.Prop3DetailListView.TabIndex = 51
        Me.Prop3DetailListView.UseCompatibleStateImageBehavior = False
        Me.Prop3DetailListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader117
        '
        Me.ColumnHeader117.Text = ""
        Me.ColumnHeader117.Width = 30
        '
        'ColumnHeader119
        '
        Me.ColumnHeader119.Text = ""
        Me.ColumnHeader119.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader119.Width = 30
        '
        'ColumnHeader118
        '
        Me.ColumnHeader118.Text = ""
        Me.ColumnHeader118.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader118.Width = 30
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "#"
        Me.ColumnHeader72.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader72.Width = 50
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "Item"
        Me.ColumnHeader73.Width = 190
        '
        'ColumnHeader74
        '
        Me.ColumnHeader74.Text = "Type"
        Me.ColumnHeader74.Width = 50
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "ATA"
        '
        'ColumnHeader76
        '
        Me.ColumnHeader76.Text = "Location"
        '
        'ColumnHeader77
        '
        Me.ColumnHeader77.Text = "Assy P/N"
        Me.ColumnHeader77.Width = 65
        '
        'ColumnHeader78
        '
        Me.ColumnHeader78.Text = "Serial #"
        Me.ColumnHeader78.Width = 65
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "Notes"
        Me.ColumnHeader79.Width = 220
        '
        'edProp3HourMeter
        '
        Me.edProp3HourMeter.BackColor = System.Drawing.Color.Black
        Me.edProp3HourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edProp3HourMeter.ForeColor = System.Drawing.Color.White
        Me.edProp3HourMeter.Location = New System.Drawing.Point(552, 150)
        Me.edProp3HourMeter.Name = "edProp3HourMeter"
        Me.edProp3HourMeter.ReadOnly = True
        Me.edProp3HourMeter.Size = New System.Drawing.Size(96, 20)
        Me.edProp3HourMeter.TabIndex = 49
        Me.edProp3HourMeter.TabStop = False
        Me.edProp3HourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edProp3SerialNum
        '
        Me.edProp3SerialNum.BackColor = System.Drawing.Color.White
        Me.edProp3SerialNum.Location = New System.Drawing.Point(6, 152)
        Me.edProp3SerialNum.MaxLength = 50
        Me.edProp3SerialNum.Name = "edProp3SerialNum"
        Me.edProp3SerialNum.Size = New System.Drawing.Size(84, 20)
        Me.edProp3SerialNum.TabIndex = 47
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(486, 153)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(60, 13)
        Me.Label87.TabIndex = 46
        Me.Label87.Text = "Hour Meter"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(25, 136)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(43, 13)
        Me.Label89.TabIndex = 44
        Me.Label89.Text = "Serial #"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.btnProp3AddCycles)
        Me.GroupBox19.Controls.Add(Me.edProp3TotalCycles)
        Me.GroupBox19.Controls.Add(Me.edProp3AvgCyclesDay)
        Me.GroupBox19.Controls.Add(Me.Label90)
        Me.GroupBox19.Controls.Add(Me.Label91)
        Me.GroupBox19.Location = New System.Drawing.Point(480, 78)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox19.TabIndex = 43
        Me.GroupBox19.TabStop = False
        '
        'btnProp3AddCycles
        '
        Me.btnProp3AddCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
