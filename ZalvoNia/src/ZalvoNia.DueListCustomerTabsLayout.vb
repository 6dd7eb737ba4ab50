Option Explicit On
Option Strict On

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalvoNia))
        '
        'Label113
        '
        Me.Label113.Size = New System.Drawing.Size(70, 13)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "Manufacturer"
        '
        'imgAPU
        '
        Me.imgAPU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgAPU.Location = New System.Drawing.Point(7, 6)
        Me.imgAPU.Name = "imgAPU"
        Me.imgAPU.Size = New System.Drawing.Size(211, 126)
        Me.imgAPU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgAPU.TabIndex = 50
        Me.imgAPU.TabStop = False
        '
        'DueListAircraftViewTabPage
        '
        Me.DueListAircraftViewTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DueListAircraftViewTabPage.Controls.Add(Me.QuickDueListView)
        Me.DueListAircraftViewTabPage.Controls.Add(Me.numQuickDueListDaysForecast)
        Me.DueListAircraftViewTabPage.Controls.Add(Me.Label29)
        Me.DueListAircraftViewTabPage.Controls.Add(Me.btnDetailQuickDuePrint)
        Me.DueListAircraftViewTabPage.Controls.Add(Me.btnDetailQuickDueWorkCard)
        Me.DueListAircraftViewTabPage.Controls.Add(Me.btnDetailQuickDueRefresh)
        Me.DueListAircraftViewTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DueListAircraftViewTabPage.Name = "DueListAircraftViewTabPage"
        Me.DueListAircraftViewTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DueListAircraftViewTabPage.Size = New System.Drawing.Size(883, 373)
        Me.DueListAircraftViewTabPage.TabIndex = 1
        Me.DueListAircraftViewTabPage.Text = "Quick Due List"
        '
        'QuickDueListView
        '
        Me.QuickDueListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuickDueListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader126, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24})
        Me.QuickDueListView.FullRowSelect = True
        Me.QuickDueListView.GridLines = True
        Me.QuickDueListView.HideSelection = False
        Me.QuickDueListView.Location = New System.Drawing.Point(7, 44)
        Me.QuickDueListView.Name = "QuickDueListView"
        Me.QuickDueListView.Size = New System.Drawing.Size(870, 323)
        Me.QuickDueListView.SmallImageList = Me.ItemStatusImageList
        Me.QuickDueListView.TabIndex = 5
        Me.QuickDueListView.UseCompatibleStateImageBehavior = False
        Me.QuickDueListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "   #"
        Me.ColumnHeader15.Width = 50
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Item Description"
        Me.ColumnHeader16.Width = 190
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Type"
        Me.ColumnHeader17.Width = 65
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "ATA"
        '
        'ColumnHeader126
        '
        Me.ColumnHeader126.Text = "Location"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Assy P/N"
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Serial #"
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Track By"
        Me.ColumnHeader21.Width = 55
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Units Remain"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Proj. Date"
        Me.ColumnHeader23.Width = 70
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Days Remain"
        Me.ColumnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader24.Width = 70
        '
        'numQuickDueListDaysForecast
        '
        Me.numQuickDueListDaysForecast.Location = New System.Drawing.Point(605, 17)
        Me.numQuickDueListDaysForecast.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numQuickDueListDaysForecast.Name = "numQuickDueListDaysForecast"
        Me.numQuickDueListDaysForecast.Size = New System.Drawing.Size(66, 20)
        Me.numQuickDueListDaysForecast.TabIndex = 4
        Me.numQuickDueListDaysForecast.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(513, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Days of Forecast"
        '
        'btnDetailQuickDuePrint
        '
        Me.btnDetailQuickDuePrint.Location = New System.Drawing.Point(335, 15)
        Me.btnDetailQuickDuePrint.Name = "btnDetailQuickDuePrint"
        Me.btnDetailQuickDuePrint.Size = New System.Drawing.Size(70, 23)
        Me.btnDetailQuickDuePrint.TabIndex = 2
        Me.btnDetailQuickDuePrint.Text = "&Print"
        Me.btnDetailQuickDuePrint.UseVisualStyleBackColor = True
        '
        'btnDetailQuickDueWorkCard
        '
        Me.btnDetailQuickDueWorkCard.Location = New System.Drawing.Point(259, 15)
        Me.btnDetailQuickDueWorkCard.Name = "btnDetailQuickDueWorkCard"
        Me.btnDetailQuickDueWorkCard.Size = New System.Drawing.Size(70, 23)
        Me.btnDetailQuickDueWorkCard.TabIndex = 0
        Me.btnDetailQuickDueWorkCard.Text = "&Work Card"
        Me.btnDetailQuickDueWorkCard.UseVisualStyleBackColor = True
        '
        'btnDetailQuickDueRefresh
        '
        Me.btnDetailQuickDueRefresh.Image = My.Resources.Resources.refresh16
        Me.btnDetailQuickDueRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDetailQuickDueRefresh.Location = New System.Drawing.Point(411, 15)
        Me.btnDetailQuickDueRefresh.Name = "btnDetailQuickDueRefresh"
        Me.btnDetailQuickDueRefresh.Size = New System.Drawing.Size(70, 23)
        Me.btnDetailQuickDueRefresh.TabIndex = 1
        Me.btnDetailQuickDueRefresh.Text = "&Refresh"
        Me.btnDetailQuickDueRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDetailQuickDueRefresh.UseVisualStyleBackColor = True
        '
        'CustomerAircraftViewTabPage
        '
        Me.CustomerAircraftViewTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerEmail)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerFax)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerState)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerCompany)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerAddr1)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerNotes)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerZip)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerPhone)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerCity)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerCountry)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerAddr2)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.edCustomerName)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label19)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label18)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label17)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label16)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label15)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label14)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label13)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label12)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label11)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label10)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label9)
        Me.CustomerAircraftViewTabPage.Controls.Add(Me.Label8)
        Me.CustomerAircraftViewTabPage.Location = New System.Drawing.Point(4, 22)
        Me.CustomerAircraftViewTabPage.Name = "CustomerAircraftViewTabPage"
        Me.CustomerAircraftViewTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CustomerAircraftViewTabPage.Size = New System.Drawing.Size(883, 373)
        Me.CustomerAircraftViewTabPage.TabIndex = 2
        Me.CustomerAircraftViewTabPage.Text = "Customer Info"
        '
        'edCustomerEmail
        '
        Me.edCustomerEmail.BackColor = System.Drawing.Color.White
        Me.edCustomerEmail.Location = New System.Drawing.Point(439, 195)
        Me.edCustomerEmail.Name = "edCustomerEmail"
        Me.edCustomerEmail.Size = New System.Drawing.Size(141, 20)
        Me.edCustomerEmail.TabIndex = 10
        '
        'edCustomerFax
        '
        Me.edCustomerFax.BackColor = System.Drawing.Color.White
        Me.edCustomerFax.Location = New System.Drawing.Point(315, 195)
        Me.edCustomerFax.Name = "edCustomerFax"
        Me.edCustomerFax.Size = New System.Drawing.Size(81, 20)
        Me.edCustomerFax.TabIndex = 9
        '
        'edCustomerState
        '
        Me.edCustomerState.BackColor = System.Drawing.Color.White
        Me.edCustomerState.Location = New System.Drawing.Point(339, 137)
        Me.edCustomerState.Name = "edCustomerState"
        Me.edCustomerState.Size = New System.Drawing.Size(107, 20)
        Me.edCustomerState.TabIndex = 5
        '
        'edCustomerCompany
        '
        Me.edCustomerCompany.BackColor = System.Drawing.Color.White
        Me.edCustomerCompany.Location = New System.Drawing.Point(171, 55)
        Me.edCustomerCompany.Name = "edCustomerCompany"
        Me.edCustomerCompany.Size = New System.Drawing.Size(409, 20)
        Me.edCustomerCompany.TabIndex = 1
        '
        'edCustomerAddr1
        '
        Me.edCustomerAddr1.BackColor = System.Drawing.Color.White
        Me.edCustomerAddr1.Location = New System.Drawing.Point(171, 83)
        Me.edCustomerAddr1.Name = "edCustomerAddr1"
        Me.edCustomerAddr1.Size = New System.Drawing.Size(409, 20)
        Me.edCustomerAddr1.TabIndex = 2
        '
        'edCustomerNotes
        '
        Me.edCustomerNotes.BackColor = System.Drawing.Color.White
        Me.edCustomerNotes.Location = New System.Drawing.Point(171, 223)
        Me.edCustomerNotes.Multiline = True
        Me.edCustomerNotes.Name = "edCustomerNotes"
        Me.edCustomerNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edCustomerNotes.Size = New System.Drawing.Size(409, 88)
        Me.edCustomerNotes.TabIndex = 11
        '
        'edCustomerZip
        '
        Me.edCustomerZip.BackColor = System.Drawing.Color.White
        Me.edCustomerZip.Location = New System.Drawing.Point(477, 137)
        Me.edCustomerZip.Name = "edCustomerZip"
        Me.edCustomerZip.Size = New System.Drawing.Size(103, 20)
        Me.edCustomerZip.TabIndex = 6
        '
        'edCustomerPhone
        '
        Me.edCustomerPhone.BackColor = System.Drawing.Color.White
        Me.edCustomerPhone.Location = New System.Drawing.Point(171, 195)
        Me.edCustomerPhone.Name = "edCustomerPhone"
        Me.edCustomerPhone.Size = New System.Drawing.Size(110, 20)
        Me.edCustomerPhone.TabIndex = 8
        '
        'edCustomerCity
        '
        Me.edCustomerCity.BackColor = System.Drawing.Color.White
        Me.edCustomerCity.Location = New System.Drawing.Point(171, 139)
        Me.edCustomerCity.Name = "edCustomerCity"
        Me.edCustomerCity.Size = New System.Drawing.Size(123, 20)
        Me.edCustomerCity.TabIndex = 4
        '
        'edCustomerCountry
        '
        Me.edCustomerCountry.BackColor = System.Drawing.Color.White
        Me.edCustomerCountry.Location = New System.Drawing.Point(171, 167)
        Me.edCustomerCountry.Name = "edCustomerCountry"
        Me.edCustomerCountry.Size = New System.Drawing.Size(409, 20)
        Me.edCustomerCountry.TabIndex = 7
        '
        'edCustomerAddr2
        '
        Me.edCustomerAddr2.BackColor = System.Drawing.Color.White
        Me.edCustomerAddr2.Location = New System.Drawing.Point(171, 111)
        Me.edCustomerAddr2.Name = "edCustomerAddr2"
        Me.edCustomerAddr2.Size = New System.Drawing.Size(409, 20)
        Me.edCustomerAddr2.TabIndex = 3
        '
        'edCustomerName
        '
        Me.edCustomerName.BackColor = System.Drawing.Color.White
        Me.edCustomerName.Location = New System.Drawing.Point(171, 27)
        Me.edCustomerName.Name = "edCustomerName"
        Me.edCustomerName.Size = New System.Drawing.Size(409, 20)
        Me.edCustomerName.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(130, 226)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Notes"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(114, 58)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Tag = ""
        Me.Label18.Text = "Company"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(401, 198)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "EMail"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(287, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Fax"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(127, 198)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Phone"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(122, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Country"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(452, 142)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "ZIP"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(305, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "State"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(141, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "City"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(130, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Addr1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(130, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Addr2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(130, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Name"
        '
        'numPropCount
        '
        Me.numPropCount.Location = New System.Drawing.Point(650, 64)
        Me.numPropCount.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numPropCount.Name = "numPropCount"
        Me.numPropCount.Size = New System.Drawing.Size(37, 20)
        Me.numPropCount.TabIndex = 13
        Me.DetailPageToolTip.SetToolTip(Me.numPropCount, "Hour, Cycle, RIN changes will be flow to Props count")
        '
        'numEngineCount
        '
        Me.numEngineCount.Location = New System.Drawing.Point(650, 39)
        Me.numEngineCount.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numEngineCount.Name = "numEngineCount"
        Me.numEngineCount.Size = New System.Drawing.Size(37, 20)
        Me.numEngineCount.TabIndex = 12
        Me.DetailPageToolTip.SetToolTip(Me.numEngineCount, "Hour, Cycle, RIN changes will be flow to Engines count")
        '
        'dtLastFlight
        '
        Me.dtLastFlight.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtLastFlight.Location = New System.Drawing.Point(503, 64)
        Me.dtLastFlight.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtLastFlight.Name = "dtLastFlight"
        Me.dtLastFlight.Size = New System.Drawing.Size(87, 20)
        Me.dtLastFlight.TabIndex = 11
        '
        'edCreatedBy
        '
        Me.edCreatedBy.BackColor = System.Drawing.Color.White
        Me.edCreatedBy.Location = New System.Drawing.Point(350, 40)
        Me.edCreatedBy.MaxLength = 50
        Me.edCreatedBy.Name = "edCreatedBy"
        Me.edCreatedBy.Size = New System.Drawing.Size(84, 20)
        Me.edCreatedBy.TabIndex = 9
        '
        'edNotes
        '
        Me.edNotes.BackColor = System.Drawing.Color.White
        Me.edNotes.Location = New System.Drawing.Point(202, 65)
        Me.edNotes.Multiline = True
        Me.edNotes.Name = "edNotes"
        Me.edNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edNotes.Size = New System.Drawing.Size(232, 20)
        Me.edNotes.TabIndex = 8
        '
        'edTailNum
        '
        Me.edTailNum.BackColor = System.Drawing.Color.LightGray
        Me.edTailNum.Location = New System.Drawing.Point(202, 40)
        Me.edTailNum.MaxLength = 50
        Me.edTailNum.Name = "edTailNum"
        Me.edTailNum.ReadOnly = True
        Me.edTailNum.Size = New System.Drawing.Size(81, 20)
        Me.edTailNum.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(288, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Created By"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(440, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Last Updated"
        '
        'labelNotes
        '
        Me.labelNotes.BackColor = System.Drawing.SystemColors.Control
        Me.labelNotes.Location = New System.Drawing.Point(86, 68)
        Me.labelNotes.Name = "labelNotes"
        Me.labelNotes.Size = New System.Drawing.Size(109, 13)
        Me.labelNotes.TabIndex = 4
        Me.labelNotes.Text = "Airframe Notes"
        Me.labelNotes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(446, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Last Flight"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(599, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Engines"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(610, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Props"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(107, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Registration Num"
        '
        'ConnectDatabaseDlg
        '
        Me.ConnectDatabaseDlg.FileName = "ZalvoNiaData.mdb"
        Me.ConnectDatabaseDlg.Filter = "ZalvoNia database files|*.mdb"
        Me.ConnectDatabaseDlg.Title = "Select ZalvoNia ™ Database"
        '
        'AirframeToolTip
        '
        Me.AirframeToolTip.AutoPopDelay = 9000
        Me.AirframeToolTip.InitialDelay = 500
        Me.AirframeToolTip.IsBalloon = True
        Me.AirframeToolTip.ReshowDelay = 100
        Me.AirframeToolTip.ShowAlways = True
        '
        'DetailPageToolTip
        '
        Me.DetailPageToolTip.AutoPopDelay = 9000
        Me.DetailPageToolTip.InitialDelay = 500
        Me.DetailPageToolTip.IsBalloon = True
        Me.DetailPageToolTip.ReshowDelay = 100
        Me.DetailPageToolTip.ShowAlways = True
        '
        'ErrAircraftMsg
        '
        Me.ErrAircraftMsg.ContainerControl = Me
        '
        'AppStatusStrip
        '
        Me.AppStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppToolStripStatus})
        Me.AppStatusStrip.Location = New System.Drawing.Point(0, 559)
        Me.AppStatusStrip.Name = "AppStatusStrip"
        Me.AppStatusStrip.Size = New System.Drawing.Size(959, 22)
        Me.AppStatusStrip.TabIndex = 4
        Me.AppStatusStrip.Text = "StatusStrip1"
        '
        'AppToolStripStatus
        '
        Me.AppToolStripStatus.BackColor = System.Drawing.Color.Transparent
        Me.AppToolStripStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AppToolStripStatus.Name = "AppToolStripStatus"
        Me.AppToolStripStatus.Size = New System.Drawing.Size(944, 17)
        Me.AppToolStripStatus.Spring = True
        Me.AppToolStripStatus.Text = "Welcome To ZalvoNia"
        Me.AppToolStripStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DetailPageContextMenuStrip
        '
        Me.DetailPageContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextEditToolStripMenuItem, Me.ContextCopyToolStripMenuItem, Me.ContextPasteToolStripMenuItem, Me.ContextDeleteToolStripMenuItem, Me.ToolStripSeparator7, Me.ContextInsertNewToolStripMenuItem, Me.ContextInsertCopyToolStripMenuItem, Me.ContextMoveUpToolStripMenuItem, Me.ContextMoveDownToolStripMenuItem, Me.ToolStripSeparator8, Me.ContextComponentCardToolStripMenuItem, Me.ToolStripSeparator9, Me.ContextRemoveToShelfToolStripMenuItem})
        Me.DetailPageContextMenuStrip.Name = "DetailPageContextMenuStrip"
        Me.DetailPageContextMenuStrip.ShowImageMargin = False
        Me.DetailPageContextMenuStrip.Size = New System.Drawing.Size(142, 198)
        '
        'ContextEditToolStripMenuItem
        '
        Me.ContextEditToolStripMenuItem.Name = "ContextEditToolStripMenuItem"
        Me.ContextEditToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextEditToolStripMenuItem.Text = "&Edit"
        Me.ContextEditToolStripMenuItem.ToolTipText = "Edit the selected item"
        '
        'ContextCopyToolStripMenuItem
        '
        Me.ContextCopyToolStripMenuItem.Name = "ContextCopyToolStripMenuItem"
        Me.ContextCopyToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextCopyToolStripMenuItem.Text = "&Copy"
        Me.ContextCopyToolStripMenuItem.ToolTipText = "Copy the selected item(s)"
        '
        'ContextPasteToolStripMenuItem
        '
        Me.ContextPasteToolStripMenuItem.Name = "ContextPasteToolStripMenuItem"
        Me.ContextPasteToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextPasteToolStripMenuItem.Text = "&Paste"
        Me.ContextPasteToolStripMenuItem.ToolTipText = "Paste selected item(s)"
        '
        'ContextDeleteToolStripMenuItem
        '
        Me.ContextDeleteToolStripMenuItem.Name = "ContextDeleteToolStripMenuItem"
        Me.ContextDeleteToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextDeleteToolStripMenuItem.Text = "&Delete"
        Me.ContextDeleteToolStripMenuItem.ToolTipText = "Delete selected item(s)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(138, 6)
        '
        'ContextInsertNewToolStripMenuItem
        '
        Me.ContextInsertNewToolStripMenuItem.Name = "ContextInsertNewToolStripMenuItem"
        Me.ContextInsertNewToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextInsertNewToolStripMenuItem.Text = "Insert &New"
        Me.ContextInsertNewToolStripMenuItem.ToolTipText = "Insert a new item"
        '
        'ContextInsertCopyToolStripMenuItem
        '
        Me.ContextInsertCopyToolStripMenuItem.Name = "ContextInsertCopyToolStripMenuItem"
        Me.ContextInsertCopyToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextInsertCopyToolStripMenuItem.Text = "Insert Cop&y"
        Me.ContextInsertCopyToolStripMenuItem.ToolTipText = "Insert a copy of selected item(s)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(138, 6)
        '
        'ContextComponentCardToolStripMenuItem
        '
        Me.ContextComponentCardToolStripMenuItem.Name = "ContextComponentCardToolStripMenuItem"
        Me.ContextComponentCardToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextComponentCardToolStripMenuItem.Text = "Co&mponent Card"
        Me.ContextComponentCardToolStripMenuItem.ToolTipText = "Fill out and print a component card for this item"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(138, 6)
        '
        'ContextRemoveToShelfToolStripMenuItem
        '
        Me.ContextRemoveToShelfToolStripMenuItem.Name = "ContextRemoveToShelfToolStripMenuItem"
        Me.ContextRemoveToShelfToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextRemoveToShelfToolStripMenuItem.Text = "&Remove to Shelf"
        Me.ContextRemoveToShelfToolStripMenuItem.ToolTipText = "Remove item(s) to shelf"
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 60000
        '
        'OsSkin1
        '
        Me.OsSkin1.HookSystemColors = True
        Me.OsSkin1.License = CType(resources.GetObject("OsSkin1.License"), SkinSoft.OSSkin.Licensing.OSSkinLicense)
        Me.OsSkin1.Style = CType(5, SkinSoft.OSSkin.SkinStyle)
        '
        'AppLoadedTimer
        '
        Me.AppLoadedTimer.Interval = 200
        '
        'AppExpiredTimer
        '
        Me.AppExpiredTimer.Enabled = True
        Me.AppExpiredTimer.Interval = 86400000
        '
        'ZalvoNia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(959, 581)
        Me.Controls.Add(Me.AppStatusStrip)
        Me.Controls.Add(Me.ZalvoNiaMenuStrip)
        Me.Controls.Add(Me.ZalvoNiaMainTabCtl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.ZalvoNiaMenuStrip
        Me.Name = "ZalvoNia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "ZalvoNia"
        Me.ZalvoNiaMenuStrip.ResumeLayout(False)
        Me.ZalvoNiaMenuStrip.PerformLayout()
        Me.ZalvoNiaMainTabCtl.ResumeLayout(False)
        Me.AircraftListTabPage.ResumeLayout(False)
        Me.AircraftListTabPage.PerformLayout()
        Me.PanelNoDBSelected.ResumeLayout(False)
        Me.AircraftSelectToolStrip.ResumeLayout(False)
        Me.AircraftSelectToolStrip.PerformLayout()
        Me.PanelDBOpen.ResumeLayout(False)
        Me.DetailTabPage.ResumeLayout(False)
        Me.DetailTabPage.PerformLayout()
        CType(Me.imgLockStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailPageToolStrip.ResumeLayout(False)
        Me.DetailPageToolStrip.PerformLayout()
        Me.AircraftViewsTabCtl.ResumeLayout(False)
        Me.TabViewAircraftViewTabPage.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.DetailAirframeTabPage.ResumeLayout(False)
        Me.DetailAirframeTabPage.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AirframeGroupBox2.ResumeLayout(False)
        Me.AirframeGroupBox2.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.AirframeGroupBox3.ResumeLayout(False)
        Me.AirframeGroupBox3.PerformLayout()
        Me.AirframeGroupBox1.ResumeLayout(False)
        Me.AirframeGroupBox1.PerformLayout()
        CType(Me.imgAirframe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailEng1TabPage.ResumeLayout(False)
        Me.DetailEng1TabPage.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.imgEng1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailEng2TabPage.ResumeLayout(False)
        Me.DetailEng2TabPage.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.imgEng2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailEng3TabPage.ResumeLayout(False)
        Me.DetailEng3TabPage.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.imgEng3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailEng4TabPage.ResumeLayout(False)
        Me.DetailEng4TabPage.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.imgEng4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailProp1TabPage.ResumeLayout(False)
        Me.DetailProp1TabPage.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.imgProp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailProp2TabPage.ResumeLayout(False)
        Me.DetailProp2TabPage.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.imgProp2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailProp3TabPage.ResumeLayout(False)
        Me.DetailProp3TabPage.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.imgProp3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailProp4TabPage.ResumeLayout(False)
        Me.DetailProp4TabPage.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.imgProp4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailAPUTabPage.ResumeLayout(False)
        Me.DetailAPUTabPage.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        CType(Me.imgAPU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DueListAircraftViewTabPage.ResumeLayout(False)
        Me.DueListAircraftViewTabPage.PerformLayout()
        CType(Me.numQuickDueListDaysForecast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomerAircraftViewTabPage.ResumeLayout(False)
        Me.CustomerAircraftViewTabPage.PerformLayout()
        CType(Me.numPropCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEngineCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrAircraftMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AppStatusStrip.ResumeLayout(False)
        Me.AppStatusStrip.PerformLayout()
        Me.DetailPageContextMenuStrip.ResumeLayout(False)
        CType(Me.OsSkin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
