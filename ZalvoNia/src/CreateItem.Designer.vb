Partial Class CreateItem
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateItem))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbItemType = New System.Windows.Forms.ComboBox()
        Me.edItemDesc = New System.Windows.Forms.TextBox()
        Me.edAssyPartNum = New System.Windows.Forms.TextBox()
        Me.edLocation = New System.Windows.Forms.TextBox()
        Me.edATA = New System.Windows.Forms.TextBox()
        Me.edSerialNum = New System.Windows.Forms.TextBox()
        Me.edNotes = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.edModifiedBy = New System.Windows.Forms.TextBox()
        Me.edCreatedOn = New System.Windows.Forms.TextBox()
        Me.radioHours = New System.Windows.Forms.RadioButton()
        Me.radioRIN = New System.Windows.Forms.RadioButton()
        Me.radioDateOnly = New System.Windows.Forms.RadioButton()
        Me.radioCycles = New System.Windows.Forms.RadioButton()
        Me.lblCompGen_DueDate = New System.Windows.Forms.Label()
        Me.lblComponent_AccumUse = New System.Windows.Forms.Label()
        Me.edAccumUsage = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radioLandings = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.checkFlightStatusItem = New System.Windows.Forms.CheckBox()
        Me.checkHilightItem = New System.Windows.Forms.CheckBox()
        Me.lblInputType = New System.Windows.Forms.Label()
        Me.AccumUsageGroupBox = New System.Windows.Forms.GroupBox()
        Me.btnEditAccumUsage = New System.Windows.Forms.Button()
        Me.lblComponent_HoursOrCycles = New System.Windows.Forms.Label()
        Me.ProfileTabControl = New System.Windows.Forms.TabControl()
        Me.ComponentGenPage = New System.Windows.Forms.TabPage()
        Me.btnCompGen_Comply = New System.Windows.Forms.Button()
        Me.edCompGen_TOPAtInstall = New System.Windows.Forms.TextBox()
        Me.dtCompGen_DueDate = New DevExpress.XtraEditors.DateEdit()
        Me.edCompGen_LOP = New System.Windows.Forms.TextBox()
        Me.lblCompGen_TOPAtInstall = New System.Windows.Forms.Label()
        Me.edCompGen_InstallTime = New System.Windows.Forms.TextBox()
        Me.edCompGen_SinceOH = New System.Windows.Forms.TextBox()
        Me.edCompGen_SinceNew = New System.Windows.Forms.TextBox()
        Me.btnCompGen_EditLifeOfPart = New System.Windows.Forms.Button()
        Me.lblCompGen_LifeOfPart = New System.Windows.Forms.Label()
        Me.lblCompGen_Installed = New System.Windows.Forms.Label()
        Me.lblCompGen_SinceOH = New System.Windows.Forms.Label()
        Me.lblCompGen_SinceNew = New System.Windows.Forms.Label()
        Me.radioCompGen_OH = New System.Windows.Forms.RadioButton()
        Me.radioCompGen_Replaced = New System.Windows.Forms.RadioButton()
        Me.ComponentDateOnlyPage = New System.Windows.Forms.TabPage()
        Me.btnCompDate_Comply = New System.Windows.Forms.Button()
        Me.edCompDate_LOP = New System.Windows.Forms.TextBox()
        Me.dtCompDate_DueDate = New DevExpress.XtraEditors.DateEdit()
        Me.edCompDate_SinceOH = New System.Windows.Forms.TextBox()
        Me.dtCompDate_InstalledDate = New DevExpress.XtraEditors.DateEdit()
        Me.edCompDate_SinceNew = New System.Windows.Forms.TextBox()
        Me.btnCompDate_EditLifeOfPart = New System.Windows.Forms.Button()
        Me.lblCompDate_LifeOfPart = New System.Windows.Forms.Label()
        Me.lblCompDate_Installed = New System.Windows.Forms.Label()
        Me.lblCompDate_SinceOH = New System.Windows.Forms.Label()
        Me.lblCompDate_SinceNew = New System.Windows.Forms.Label()
        Me.radioCompDate_OH = New System.Windows.Forms.RadioButton()
        Me.radioCompDate_Replaced = New System.Windows.Forms.RadioButton()
        Me.checkCompDate_Comply = New System.Windows.Forms.CheckBox()
        Me.lblCompDate_DueDate = New System.Windows.Forms.Label()
        Me.ItemGenPage = New System.Windows.Forms.TabPage()
        Me.dtItemGen_DueDate = New DevExpress.XtraEditors.DateEdit()
        Me.edItemGen_Interval = New System.Windows.Forms.TextBox()
        Me.edItemGen_NextDue = New System.Windows.Forms.TextBox()
        Me.edItemGen_InstalledCW = New System.Windows.Forms.TextBox()
        Me.btnItemGen_EditInterval = New System.Windows.Forms.Button()
        Me.lblItemGen_DueDate = New System.Windows.Forms.Label()
        Me.lblItemGen_Interval = New System.Windows.Forms.Label()
        Me.lblItemGen_NextDue = New System.Windows.Forms.Label()
        Me.lblItemGen_InstalledCW = New System.Windows.Forms.Label()
        Me.ItemDateOnlyPage = New System.Windows.Forms.TabPage()
        Me.dtItemDate_DateCW = New DevExpress.XtraEditors.DateEdit()
        Me.dtItemDate_DueDate = New DevExpress.XtraEditors.DateEdit()
        Me.edItemDate_IntervalDays = New System.Windows.Forms.TextBox()
        Me.lblItemDate_DueDate = New System.Windows.Forms.Label()
        Me.lblItemDate_IntervalDays = New System.Windows.Forms.Label()
        Me.lblItemDate_DateCW = New System.Windows.Forms.Label()
        Me.checkOnConditionItem = New System.Windows.Forms.CheckBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTipInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDeleteDocument = New System.Windows.Forms.Button()
        Me.imgCalculator = New System.Windows.Forms.PictureBox()
        Me.btnOpenDocument = New System.Windows.Forms.Button()
        Me.btnBrowseDocuments = New System.Windows.Forms.Button()
        Me.edTaskNotes = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ItemHelp = New System.Windows.Forms.HelpProvider()
        Me.staticAssocDocuments = New System.Windows.Forms.Label()
        Me.DocumentsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.EmptyDateMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edInsRefNum = New System.Windows.Forms.TextBox()
        Me.lblIRN = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.AccumUsageGroupBox.SuspendLayout()
        Me.ProfileTabControl.SuspendLayout()
        Me.ComponentGenPage.SuspendLayout()
        CType(Me.dtCompGen_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtCompGen_DueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComponentDateOnlyPage.SuspendLayout()
        CType(Me.dtCompDate_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtCompDate_DueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtCompDate_InstalledDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtCompDate_InstalledDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemGenPage.SuspendLayout()
        CType(Me.dtItemGen_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtItemGen_DueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemDateOnlyPage.SuspendLayout()
        CType(Me.dtItemDate_DateCW.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtItemDate_DateCW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtItemDate_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtItemDate_DueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCalculator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptyDateMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = ""
        Me.Label1.Text = "Type Selection"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Notes"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(215, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Location"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(54, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ATA"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(222, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Serial #"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Assy / Part #"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Item Desc"
        '
        'cbItemType
        '
        Me.cbItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbItemType.FormattingEnabled = True
        Me.cbItemType.Items.AddRange(New Object() {"AD", "Service Info", "Inspection", "Component", "Publication"})
        Me.cbItemType.Location = New System.Drawing.Point(88, 5)
        Me.cbItemType.Name = "cbItemType"
        Me.cbItemType.Size = New System.Drawing.Size(121, 21)
        Me.cbItemType.TabIndex = 0
        '
        'edItemDesc
        '
        Me.edItemDesc.Location = New System.Drawing.Point(88, 29)
        Me.edItemDesc.Name = "edItemDesc"
        Me.edItemDesc.Size = New System.Drawing.Size(278, 20)
        Me.edItemDesc.TabIndex = 1
        Me.ToolTipInfo.SetToolTip(Me.edItemDesc, "Item description - required")
        '
        'edAssyPartNum
        '
        Me.edAssyPartNum.Location = New System.Drawing.Point(88, 52)
        Me.edAssyPartNum.Name = "edAssyPartNum"
        Me.edAssyPartNum.Size = New System.Drawing.Size(110, 20)
        Me.edAssyPartNum.TabIndex = 2
        '
        'edLocation
        '
        Me.edLocation.Location = New System.Drawing.Point(271, 75)
        Me.edLocation.Name = "edLocation"
        Me.edLocation.Size = New System.Drawing.Size(95, 20)
        Me.edLocation.TabIndex = 5
        '
        'edATA
        '
        Me.edATA.Location = New System.Drawing.Point(88, 75)
        Me.edATA.Name = "edATA"
        Me.edATA.Size = New System.Drawing.Size(110, 20)
        Me.edATA.TabIndex = 4
        '
        'edSerialNum
        '
        Me.edSerialNum.Location = New System.Drawing.Point(271, 52)
        Me.edSerialNum.Name = "edSerialNum"
        Me.edSerialNum.Size = New System.Drawing.Size(95, 20)
        Me.edSerialNum.TabIndex = 3
        '
        'edNotes
        '
        Me.edNotes.Location = New System.Drawing.Point(88, 98)
        Me.edNotes.Multiline = True
        Me.edNotes.Name = "edNotes"
        Me.edNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edNotes.Size = New System.Drawing.Size(278, 53)
        Me.edNotes.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(83, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Modified On"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(85, 337)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Modified By"
        '
        'edModifiedBy
        '
        Me.edModifiedBy.Location = New System.Drawing.Point(153, 334)
        Me.edModifiedBy.Name = "edModifiedBy"
        Me.edModifiedBy.ReadOnly = True
        Me.edModifiedBy.Size = New System.Drawing.Size(110, 20)
        Me.edModifiedBy.TabIndex = 16
        Me.ToolTipInfo.SetToolTip(Me.edModifiedBy, "Person that modified entry. 'System' when no user name available.")
        '
        'edCreatedOn
        '
        Me.edCreatedOn.Location = New System.Drawing.Point(153, 357)
        Me.edCreatedOn.Name = "edCreatedOn"
        Me.edCreatedOn.ReadOnly = True
        Me.edCreatedOn.Size = New System.Drawing.Size(110, 20)
        Me.edCreatedOn.TabIndex = 17
        Me.edCreatedOn.TabStop = False
        Me.ToolTipInfo.SetToolTip(Me.edCreatedOn, "Date when item last changed")
        '
        'radioHours
        '
        Me.radioHours.AutoSize = True
        Me.radioHours.Checked = True
        Me.radioHours.Location = New System.Drawing.Point(9, 14)
        Me.radioHours.Name = "radioHours"
        Me.radioHours.Size = New System.Drawing.Size(53, 17)
        Me.radioHours.TabIndex = 0
        Me.radioHours.TabStop = True
        Me.radioHours.Text = "Hours"
        Me.radioHours.UseVisualStyleBackColor = True
        '
        'radioRIN
        '
        Me.radioRIN.AutoSize = True
        Me.radioRIN.Location = New System.Drawing.Point(9, 50)
        Me.radioRIN.Name = "radioRIN"
        Me.radioRIN.Size = New System.Drawing.Size(44, 17)
        Me.radioRIN.TabIndex = 2
        Me.radioRIN.TabStop = True
        Me.radioRIN.Text = "RIN"
        Me.radioRIN.UseVisualStyleBackColor = True
        '
        'radioDateOnly
        '
        Me.radioDateOnly.AutoSize = True
        Me.radioDateOnly.Location = New System.Drawing.Point(9, 86)
        Me.radioDateOnly.Name = "radioDateOnly"
        Me.radioDateOnly.Size = New System.Drawing.Size(72, 17)
        Me.radioDateOnly.TabIndex = 4
        Me.radioDateOnly.TabStop = True
        Me.radioDateOnly.Text = "Date Only"
        Me.radioDateOnly.UseVisualStyleBackColor = True
        '
        'radioCycles
        '
        Me.radioCycles.AutoSize = True
        Me.radioCycles.Location = New System.Drawing.Point(9, 32)
        Me.radioCycles.Name = "radioCycles"
        Me.radioCycles.Size = New System.Drawing.Size(56, 17)
        Me.radioCycles.TabIndex = 1
        Me.radioCycles.TabStop = True
        Me.radioCycles.Text = "Cycles"
        Me.radioCycles.UseVisualStyleBackColor = True
        '
        'lblCompGen_DueDate
        '
        Me.lblCompGen_DueDate.AutoSize = True
        Me.lblCompGen_DueDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompGen_DueDate.Location = New System.Drawing.Point(44, 156)
        Me.lblCompGen_DueDate.Name = "lblCompGen_DueDate"
        Me.lblCompGen_DueDate.Size = New System.Drawing.Size(53, 13)
        Me.lblCompGen_DueDate.TabIndex = 24
        Me.lblCompGen_DueDate.Text = "Due Date"
        '
        'lblComponent_AccumUse
        '
        Me.lblComponent_AccumUse.AutoSize = True
        Me.lblComponent_AccumUse.BackColor = System.Drawing.SystemColors.Control
        Me.lblComponent_AccumUse.Location = New System.Drawing.Point(6, 20)
        Me.lblComponent_AccumUse.Name = "lblComponent_AccumUse"
        Me.lblComponent_AccumUse.Size = New System.Drawing.Size(74, 13)
        Me.lblComponent_AccumUse.TabIndex = 0
        Me.lblComponent_AccumUse.Text = "Accum Usage"
        '
        'edAccumUsage
        '
        Me.edAccumUsage.Location = New System.Drawing.Point(6, 36)
        Me.edAccumUsage.MaxLength = 12
        Me.edAccumUsage.Name = "edAccumUsage"
        Me.edAccumUsage.ReadOnly = True
        Me.edAccumUsage.Size = New System.Drawing.Size(81, 20)
        Me.edAccumUsage.TabIndex = 1
        Me.ToolTipInfo.SetToolTip(Me.edAccumUsage, "Enter hours or cycles for accumulated usage on item")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.radioLandings)
        Me.GroupBox1.Controls.Add(Me.radioHours)
        Me.GroupBox1.Controls.Add(Me.radioRIN)
        Me.GroupBox1.Controls.Add(Me.radioDateOnly)
        Me.GroupBox1.Controls.Add(Me.radioCycles)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(90, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'radioLandings
        '
        Me.radioLandings.AutoSize = True
        Me.radioLandings.Location = New System.Drawing.Point(9, 68)
        Me.radioLandings.Name = "radioLandings"
        Me.radioLandings.Size = New System.Drawing.Size(68, 17)
        Me.radioLandings.TabIndex = 3
        Me.radioLandings.TabStop = True
        Me.radioLandings.Text = "Landings"
        Me.radioLandings.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.checkFlightStatusItem)
        Me.GroupBox2.Controls.Add(Me.checkHilightItem)
        Me.GroupBox2.Controls.Add(Me.lblInputType)
        Me.GroupBox2.Controls.Add(Me.AccumUsageGroupBox)
        Me.GroupBox2.Controls.Add(Me.ProfileTabControl)
        Me.GroupBox2.Controls.Add(Me.checkOnConditionItem)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(384, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 383)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Life-Cycle Measurement Values"
        '
        'checkFlightStatusItem
        '
        Me.checkFlightStatusItem.AutoSize = True
        Me.checkFlightStatusItem.Location = New System.Drawing.Point(135, 133)
        Me.checkFlightStatusItem.Name = "checkFlightStatusItem"
        Me.checkFlightStatusItem.Size = New System.Drawing.Size(107, 17)
        Me.checkFlightStatusItem.TabIndex = 1
        Me.checkFlightStatusItem.Text = "Flight Status Item"
        Me.ToolTipInfo.SetToolTip(Me.checkFlightStatusItem, "Include as Flight Status item on reports")
        Me.checkFlightStatusItem.UseVisualStyleBackColor = True
        '
        'checkHilightItem
        '
        Me.checkHilightItem.AutoSize = True
        Me.checkHilightItem.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.checkHilightItem.Location = New System.Drawing.Point(135, 150)
        Me.checkHilightItem.Name = "checkHilightItem"
        Me.checkHilightItem.Size = New System.Drawing.Size(93, 17)
        Me.checkHilightItem.TabIndex = 2
        Me.checkHilightItem.Text = "High-light Item"
        Me.ToolTipInfo.SetToolTip(Me.checkHilightItem, "Check to hi-light item on main screen")
        Me.checkHilightItem.UseVisualStyleBackColor = True
        '
        'lblInputType
        '
        Me.lblInputType.AutoSize = True
        Me.lblInputType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputType.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblInputType.Location = New System.Drawing.Point(6, 174)
        Me.lblInputType.Name = "lblInputType"
        Me.lblInputType.Size = New System.Drawing.Size(52, 13)
        Me.lblInputType.TabIndex = 39
        Me.lblInputType.Text = "Label11"
        '
        'AccumUsageGroupBox
        '
        Me.AccumUsageGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.AccumUsageGroupBox.Controls.Add(Me.lblComponent_AccumUse)
        Me.AccumUsageGroupBox.Controls.Add(Me.edAccumUsage)
        Me.AccumUsageGroupBox.Controls.Add(Me.btnEditAccumUsage)
        Me.AccumUsageGroupBox.Controls.Add(Me.lblComponent_HoursOrCycles)
        Me.AccumUsageGroupBox.Location = New System.Drawing.Point(110, 14)
        Me.AccumUsageGroupBox.Name = "AccumUsageGroupBox"
        Me.AccumUsageGroupBox.Size = New System.Drawing.Size(144, 112)
        Me.AccumUsageGroupBox.TabIndex = 38
        Me.AccumUsageGroupBox.TabStop = False
        '
        'btnEditAccumUsage
        '
        Me.btnEditAccumUsage.Location = New System.Drawing.Point(91, 34)
        Me.btnEditAccumUsage.Name = "btnEditAccumUsage"
        Me.btnEditAccumUsage.Size = New System.Drawing.Size(37, 23)
        Me.btnEditAccumUsage.TabIndex = 2
        Me.btnEditAccumUsage.Text = "Edit"
        Me.btnEditAccumUsage.UseVisualStyleBackColor = True
        '
        'lblComponent_HoursOrCycles
        '
        Me.lblComponent_HoursOrCycles.BackColor = System.Drawing.SystemColors.Control
        Me.lblComponent_HoursOrCycles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponent_HoursOrCycles.Location = New System.Drawing.Point(6, 60)
        Me.lblComponent_HoursOrCycles.Name = "lblComponent_HoursOrCycles"
        Me.lblComponent_HoursOrCycles.Size = New System.Drawing.Size(85, 35)
        Me.lblComponent_HoursOrCycles.TabIndex = 36
        Me.lblComponent_HoursOrCycles.Text = "(Hours, Cycles or Landings)"
        '
        'ProfileTabControl
        '
        Me.ProfileTabControl.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.ProfileTabControl.Controls.Add(Me.ComponentGenPage)
        Me.ProfileTabControl.Controls.Add(Me.ComponentDateOnlyPage)
        Me.ProfileTabControl.Controls.Add(Me.ItemGenPage)
        Me.ProfileTabControl.Controls.Add(Me.ItemDateOnlyPage)
        Me.ProfileTabControl.Location = New System.Drawing.Point(4, 195)
        Me.ProfileTabControl.Name = "ProfileTabControl"
        Me.ProfileTabControl.SelectedIndex = 0
        Me.ProfileTabControl.Size = New System.Drawing.Size(256, 211)
        Me.ProfileTabControl.TabIndex = 38
        '
        'ComponentGenPage
        '
        Me.ComponentGenPage.BackColor = System.Drawing.SystemColors.Control
        Me.ComponentGenPage.Controls.Add(Me.btnCompGen_Comply)
        Me.ComponentGenPage.Controls.Add(Me.edCompGen_TOPAtInstall)
        Me.ComponentGenPage.Controls.Add(Me.dtCompGen_DueDate)
        Me.ComponentGenPage.Controls.Add(Me.edCompGen_LOP)
        Me.ComponentGenPage.Controls.Add(Me.lblCompGen_TOPAtInstall)
        Me.ComponentGenPage.Controls.Add(Me.edCompGen_InstallTime)
        Me.ComponentGenPage.Controls.Add(Me.edCompGen_SinceOH)
        Me.ComponentGenPage.Controls.Add(Me.edCompGen_SinceNew)
        Me.ComponentGenPage.Controls.Add(Me.btnCompGen_EditLifeOfPart)
        Me.ComponentGenPage.Controls.Add(Me.lblCompGen_LifeOfPart)
        Me.ComponentGenPage.Controls.Add(Me.lblCompGen_Installed)
        Me.ComponentGenPage.Controls.Add(Me.lblCompGen_SinceOH)
        Me.ComponentGenPage.Controls.Add(Me.lblCompGen_SinceNew)
        Me.ComponentGenPage.Controls.Add(Me.radioCompGen_OH)
        Me.ComponentGenPage.Controls.Add(Me.radioCompGen_Replaced)
        Me.ComponentGenPage.Controls.Add(Me.lblCompGen_DueDate)
        Me.ComponentGenPage.Location = New System.Drawing.Point(4, 4)
        Me.ComponentGenPage.Name = "ComponentGenPage"
        Me.ComponentGenPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ComponentGenPage.Size = New System.Drawing.Size(248, 185)
        Me.ComponentGenPage.TabIndex = 1
        Me.ComponentGenPage.Text = "CompGen"
        '
        'btnCompGen_Comply
        '
        Me.btnCompGen_Comply.Location = New System.Drawing.Point(20, 8)
        Me.btnCompGen_Comply.Name = "btnCompGen_Comply"
        Me.btnCompGen_Comply.Size = New System.Drawing.Size(52, 23)
        Me.btnCompGen_Comply.TabIndex = 68
        Me.btnCompGen_Comply.Text = "Comply"
        Me.btnCompGen_Comply.UseVisualStyleBackColor = True
        '
        'edCompGen_TOPAtInstall
        '
        Me.edCompGen_TOPAtInstall.Location = New System.Drawing.Point(100, 39)
        Me.edCompGen_TOPAtInstall.MaxLength = 12
        Me.edCompGen_TOPAtInstall.Name = "edCompGen_TOPAtInstall"
        Me.edCompGen_TOPAtInstall.Size = New System.Drawing.Size(82, 20)
        Me.edCompGen_TOPAtInstall.TabIndex = 3
        Me.ToolTipInfo.SetToolTip(Me.edCompGen_TOPAtInstall, "Time On Part at installation")
        '
        'dtCompGen_DueDate
        '
        Me.dtCompGen_DueDate.EditValue = Nothing
        Me.dtCompGen_DueDate.Location = New System.Drawing.Point(100, 153)
        Me.dtCompGen_DueDate.Name = "dtCompGen_DueDate"
        Me.dtCompGen_DueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtCompGen_DueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtCompGen_DueDate.Size = New System.Drawing.Size(82, 20)
        Me.dtCompGen_DueDate.TabIndex = 9
        '
        'edCompGen_LOP
        '
        Me.edCompGen_LOP.Location = New System.Drawing.Point(100, 130)
        Me.edCompGen_LOP.MaxLength = 12
        Me.edCompGen_LOP.Name = "edCompGen_LOP"
        Me.edCompGen_LOP.Size = New System.Drawing.Size(82, 20)
        Me.edCompGen_LOP.TabIndex = 7
        '
        'lblCompGen_TOPAtInstall
        '
        Me.lblCompGen_TOPAtInstall.AutoSize = True
        Me.lblCompGen_TOPAtInstall.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompGen_TOPAtInstall.Location = New System.Drawing.Point(23, 43)
        Me.lblCompGen_TOPAtInstall.Name = "lblCompGen_TOPAtInstall"
        Me.lblCompGen_TOPAtInstall.Size = New System.Drawing.Size(69, 13)
        Me.lblCompGen_TOPAtInstall.TabIndex = 67
        Me.lblCompGen_TOPAtInstall.Text = "ToP at Install"
        Me.ToolTipInfo.SetToolTip(Me.lblCompGen_TOPAtInstall, "Time On Part at installation")
        '
        'edCompGen_InstallTime
        '
        Me.edCompGen_InstallTime.Location = New System.Drawing.Point(100, 108)
        Me.edCompGen_InstallTime.MaxLength = 12
        Me.edCompGen_InstallTime.Name = "edCompGen_InstallTime"
        Me.edCompGen_InstallTime.Size = New System.Drawing.Size(82, 20)
        Me.edCompGen_InstallTime.TabIndex = 6
        '
        'edCompGen_SinceOH
        '
        Me.edCompGen_SinceOH.Location = New System.Drawing.Point(100, 85)
        Me.edCompGen_SinceOH.MaxLength = 12
        Me.edCompGen_SinceOH.Name = "edCompGen_SinceOH"
        Me.edCompGen_SinceOH.Size = New System.Drawing.Size(82, 20)
        Me.edCompGen_SinceOH.TabIndex = 5
        '
        'edCompGen_SinceNew
        '
        Me.edCompGen_SinceNew.Location = New System.Drawing.Point(100, 62)
        Me.edCompGen_SinceNew.MaxLength = 12
        Me.edCompGen_SinceNew.Name = "edCompGen_SinceNew"
        Me.edCompGen_SinceNew.Size = New System.Drawing.Size(82, 20)
        Me.edCompGen_SinceNew.TabIndex = 4
        '
        'btnCompGen_EditLifeOfPart
        '
        Me.btnCompGen_EditLifeOfPart.Location = New System.Drawing.Point(192, 129)
        Me.btnCompGen_EditLifeOfPart.Name = "btnCompGen_EditLifeOfPart"
        Me.btnCompGen_EditLifeOfPart.Size = New System.Drawing.Size(44, 23)
        Me.btnCompGen_EditLifeOfPart.TabIndex = 8
        Me.btnCompGen_EditLifeOfPart.Text = "&Edit"
        Me.btnCompGen_EditLifeOfPart.UseVisualStyleBackColor = True
        '
        'lblCompGen_LifeOfPart
        '
        Me.lblCompGen_LifeOfPart.AutoSize = True
        Me.lblCompGen_LifeOfPart.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompGen_LifeOfPart.Location = New System.Drawing.Point(37, 133)
        Me.lblCompGen_LifeOfPart.Name = "lblCompGen_LifeOfPart"
        Me.lblCompGen_LifeOfPart.Size = New System.Drawing.Size(58, 13)
        Me.lblCompGen_LifeOfPart.TabIndex = 44
        Me.lblCompGen_LifeOfPart.Text = "Life of Part"
        '
        'lblCompGen_Installed
        '
        Me.lblCompGen_Installed.AutoSize = True
        Me.lblCompGen_Installed.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompGen_Installed.Location = New System.Drawing.Point(48, 112)
        Me.lblCompGen_Installed.Name = "lblCompGen_Installed"
        Me.lblCompGen_Installed.Size = New System.Drawing.Size(46, 13)
        Me.lblCompGen_Installed.TabIndex = 43
        Me.lblCompGen_Installed.Text = "Installed"
        '
        'lblCompGen_SinceOH
        '
        Me.lblCompGen_SinceOH.AutoSize = True
        Me.lblCompGen_SinceOH.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompGen_SinceOH.Location = New System.Drawing.Point(4, 88)
        Me.lblCompGen_SinceOH.Name = "lblCompGen_SinceOH"
        Me.lblCompGen_SinceOH.Size = New System.Drawing.Size(92, 13)
        Me.lblCompGen_SinceOH.TabIndex = 41
        Me.lblCompGen_SinceOH.Text = "Since Overhauled"
        '
        'lblCompGen_SinceNew
        '
        Me.lblCompGen_SinceNew.AutoSize = True
        Me.lblCompGen_SinceNew.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompGen_SinceNew.Location = New System.Drawing.Point(35, 66)
        Me.lblCompGen_SinceNew.Name = "lblCompGen_SinceNew"
        Me.lblCompGen_SinceNew.Size = New System.Drawing.Size(59, 13)
        Me.lblCompGen_SinceNew.TabIndex = 40
        Me.lblCompGen_SinceNew.Text = "Since New"
        '
        'radioCompGen_OH
        '
        Me.radioCompGen_OH.AutoSize = True
        Me.radioCompGen_OH.BackColor = System.Drawing.SystemColors.Control
        Me.radioCompGen_OH.Enabled = False
        Me.radioCompGen_OH.Location = New System.Drawing.Point(151, 11)
        Me.radioCompGen_OH.Name = "radioCompGen_OH"
        Me.radioCompGen_OH.Size = New System.Drawing.Size(80, 17)
        Me.radioCompGen_OH.TabIndex = 2
        Me.radioCompGen_OH.TabStop = True
        Me.radioCompGen_OH.Text = "Overhauled"
        Me.radioCompGen_OH.UseVisualStyleBackColor = False
        '
        'radioCompGen_Replaced
        '
        Me.radioCompGen_Replaced.AutoSize = True
        Me.radioCompGen_Replaced.BackColor = System.Drawing.SystemColors.Control
        Me.radioCompGen_Replaced.Enabled = False
        Me.radioCompGen_Replaced.Location = New System.Drawing.Point(78, 11)
        Me.radioCompGen_Replaced.Name = "radioCompGen_Replaced"
        Me.radioCompGen_Replaced.Size = New System.Drawing.Size(71, 17)
        Me.radioCompGen_Replaced.TabIndex = 1
        Me.radioCompGen_Replaced.TabStop = True
        Me.radioCompGen_Replaced.Text = "Replaced"
        Me.radioCompGen_Replaced.UseVisualStyleBackColor = False
        '
        'ComponentDateOnlyPage
        '
        Me.ComponentDateOnlyPage.BackColor = System.Drawing.SystemColors.Control
        Me.ComponentDateOnlyPage.Controls.Add(Me.btnCompDate_Comply)
        Me.ComponentDateOnlyPage.Controls.Add(Me.edCompDate_LOP)
        Me.ComponentDateOnlyPage.Controls.Add(Me.dtCompDate_DueDate)
        Me.ComponentDateOnlyPage.Controls.Add(Me.edCompDate_SinceOH)
        Me.ComponentDateOnlyPage.Controls.Add(Me.dtCompDate_InstalledDate)
        Me.ComponentDateOnlyPage.Controls.Add(Me.edCompDate_SinceNew)
        Me.ComponentDateOnlyPage.Controls.Add(Me.btnCompDate_EditLifeOfPart)
        Me.ComponentDateOnlyPage.Controls.Add(Me.lblCompDate_LifeOfPart)
        Me.ComponentDateOnlyPage.Controls.Add(Me.lblCompDate_Installed)
        Me.ComponentDateOnlyPage.Controls.Add(Me.lblCompDate_SinceOH)
        Me.ComponentDateOnlyPage.Controls.Add(Me.lblCompDate_SinceNew)
        Me.ComponentDateOnlyPage.Controls.Add(Me.radioCompDate_OH)
        Me.ComponentDateOnlyPage.Controls.Add(Me.radioCompDate_Replaced)
        Me.ComponentDateOnlyPage.Controls.Add(Me.checkCompDate_Comply)
        Me.ComponentDateOnlyPage.Controls.Add(Me.lblCompDate_DueDate)
        Me.ComponentDateOnlyPage.Location = New System.Drawing.Point(4, 4)
        Me.ComponentDateOnlyPage.Name = "ComponentDateOnlyPage"
        Me.ComponentDateOnlyPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ComponentDateOnlyPage.Size = New System.Drawing.Size(248, 185)
        Me.ComponentDateOnlyPage.TabIndex = 2
        Me.ComponentDateOnlyPage.Text = "CompDate"
        '
        'btnCompDate_Comply
        '
        Me.btnCompDate_Comply.Location = New System.Drawing.Point(40, 156)
        Me.btnCompDate_Comply.Name = "btnCompDate_Comply"
        Me.btnCompDate_Comply.Size = New System.Drawing.Size(44, 23)
        Me.btnCompDate_Comply.TabIndex = 66
        Me.btnCompDate_Comply.Text = "Comply"
        Me.btnCompDate_Comply.UseVisualStyleBackColor = True
        Me.btnCompDate_Comply.Visible = False
        '
        'edCompDate_LOP
        '
        Me.edCompDate_LOP.Location = New System.Drawing.Point(100, 86)
        Me.edCompDate_LOP.MaxLength = 12
        Me.edCompDate_LOP.Name = "edCompDate_LOP"
        Me.edCompDate_LOP.Size = New System.Drawing.Size(82, 20)
        Me.edCompDate_LOP.TabIndex = 65
        '
        'dtCompDate_DueDate
        '
        Me.dtCompDate_DueDate.EditValue = Nothing
        Me.dtCompDate_DueDate.Location = New System.Drawing.Point(100, 108)
        Me.dtCompDate_DueDate.Name = "dtCompDate_DueDate"
        Me.dtCompDate_DueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtCompDate_DueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtCompDate_DueDate.Size = New System.Drawing.Size(82, 20)
        Me.dtCompDate_DueDate.TabIndex = 64
        '
        'edCompDate_SinceOH
        '
        Me.edCompDate_SinceOH.Enabled = False
        Me.edCompDate_SinceOH.Location = New System.Drawing.Point(100, 40)
        Me.edCompDate_SinceOH.MaxLength = 12
        Me.edCompDate_SinceOH.Name = "edCompDate_SinceOH"
        Me.edCompDate_SinceOH.Size = New System.Drawing.Size(82, 20)
        Me.edCompDate_SinceOH.TabIndex = 63
        '
        'dtCompDate_InstalledDate
        '
        Me.dtCompDate_InstalledDate.EditValue = Nothing
        Me.dtCompDate_InstalledDate.Location = New System.Drawing.Point(100, 63)
        Me.dtCompDate_InstalledDate.Name = "dtCompDate_InstalledDate"
        Me.dtCompDate_InstalledDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtCompDate_InstalledDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtCompDate_InstalledDate.Size = New System.Drawing.Size(82, 20)
        Me.dtCompDate_InstalledDate.TabIndex = 63
        '
        'edCompDate_SinceNew
        '
        Me.edCompDate_SinceNew.Location = New System.Drawing.Point(100, 17)
        Me.edCompDate_SinceNew.MaxLength = 12
        Me.edCompDate_SinceNew.Name = "edCompDate_SinceNew"
        Me.edCompDate_SinceNew.Size = New System.Drawing.Size(82, 20)
        Me.edCompDate_SinceNew.TabIndex = 62
        '
        'btnCompDate_EditLifeOfPart
        '
        Me.btnCompDate_EditLifeOfPart.Location = New System.Drawing.Point(193, 84)
        Me.btnCompDate_EditLifeOfPart.Name = "btnCompDate_EditLifeOfPart"
        Me.btnCompDate_EditLifeOfPart.Size = New System.Drawing.Size(44, 23)
        Me.btnCompDate_EditLifeOfPart.TabIndex = 61
        Me.btnCompDate_EditLifeOfPart.Text = "&Edit"
        Me.btnCompDate_EditLifeOfPart.UseVisualStyleBackColor = True
        '
        'lblCompDate_LifeOfPart
        '
        Me.lblCompDate_LifeOfPart.AutoSize = True
        Me.lblCompDate_LifeOfPart.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompDate_LifeOfPart.Location = New System.Drawing.Point(37, 88)
        Me.lblCompDate_LifeOfPart.Name = "lblCompDate_LifeOfPart"
        Me.lblCompDate_LifeOfPart.Size = New System.Drawing.Size(58, 13)
        Me.lblCompDate_LifeOfPart.TabIndex = 60
        Me.lblCompDate_LifeOfPart.Text = "Life of Part"
        '
        'lblCompDate_Installed
        '
        Me.lblCompDate_Installed.AutoSize = True
        Me.lblCompDate_Installed.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompDate_Installed.Location = New System.Drawing.Point(22, 67)
        Me.lblCompDate_Installed.Name = "lblCompDate_Installed"
        Me.lblCompDate_Installed.Size = New System.Drawing.Size(72, 13)
        Me.lblCompDate_Installed.TabIndex = 59
        Me.lblCompDate_Installed.Text = "Date Installed"
        '
        'lblCompDate_SinceOH
        '
        Me.lblCompDate_SinceOH.AutoSize = True
        Me.lblCompDate_SinceOH.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompDate_SinceOH.Location = New System.Drawing.Point(4, 43)
        Me.lblCompDate_SinceOH.Name = "lblCompDate_SinceOH"
        Me.lblCompDate_SinceOH.Size = New System.Drawing.Size(92, 13)
        Me.lblCompDate_SinceOH.TabIndex = 58
        Me.lblCompDate_SinceOH.Text = "Since Overhauled"
        '
        'lblCompDate_SinceNew
        '
        Me.lblCompDate_SinceNew.AutoSize = True
        Me.lblCompDate_SinceNew.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompDate_SinceNew.Location = New System.Drawing.Point(35, 21)
        Me.lblCompDate_SinceNew.Name = "lblCompDate_SinceNew"
        Me.lblCompDate_SinceNew.Size = New System.Drawing.Size(59, 13)
        Me.lblCompDate_SinceNew.TabIndex = 57
        Me.lblCompDate_SinceNew.Text = "Since New"
        '
        'radioCompDate_OH
        '
        Me.radioCompDate_OH.AutoSize = True
        Me.radioCompDate_OH.BackColor = System.Drawing.SystemColors.Control
        Me.radioCompDate_OH.Enabled = False
        Me.radioCompDate_OH.Location = New System.Drawing.Point(140, 159)
        Me.radioCompDate_OH.Name = "radioCompDate_OH"
        Me.radioCompDate_OH.Size = New System.Drawing.Size(80, 17)
        Me.radioCompDate_OH.TabIndex = 56
        Me.radioCompDate_OH.TabStop = True
        Me.radioCompDate_OH.Text = "Overhauled"
        Me.radioCompDate_OH.UseVisualStyleBackColor = False
        Me.radioCompDate_OH.Visible = False
        '
        'radioCompDate_Replaced
        '
        Me.radioCompDate_Replaced.AutoSize = True
        Me.radioCompDate_Replaced.BackColor = System.Drawing.SystemColors.Control
        Me.radioCompDate_Replaced.Enabled = False
        Me.radioCompDate_Replaced.Location = New System.Drawing.Point(91, 159)
        Me.radioCompDate_Replaced.Name = "radioCompDate_Replaced"
        Me.radioCompDate_Replaced.Size = New System.Drawing.Size(71, 17)
        Me.radioCompDate_Replaced.TabIndex = 55
        Me.radioCompDate_Replaced.TabStop = True
        Me.radioCompDate_Replaced.Text = "Replaced"
        Me.radioCompDate_Replaced.UseVisualStyleBackColor = False
        Me.radioCompDate_Replaced.Visible = False
        '
        'checkCompDate_Comply
        '
        Me.checkCompDate_Comply.AutoSize = True
        Me.checkCompDate_Comply.BackColor = System.Drawing.SystemColors.Control
        Me.checkCompDate_Comply.Location = New System.Drawing.Point(16, 159)
        Me.checkCompDate_Comply.Name = "checkCompDate_Comply"
        Me.checkCompDate_Comply.Size = New System.Drawing.Size(60, 17)
        Me.checkCompDate_Comply.TabIndex = 54
        Me.checkCompDate_Comply.Text = "Comply"
        Me.checkCompDate_Comply.UseVisualStyleBackColor = False
        Me.checkCompDate_Comply.Visible = False
        '
        'lblCompDate_DueDate
        '
        Me.lblCompDate_DueDate.AutoSize = True
        Me.lblCompDate_DueDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompDate_DueDate.Location = New System.Drawing.Point(44, 111)
        Me.lblCompDate_DueDate.Name = "lblCompDate_DueDate"
        Me.lblCompDate_DueDate.Size = New System.Drawing.Size(53, 13)
        Me.lblCompDate_DueDate.TabIndex = 53
        Me.lblCompDate_DueDate.Text = "Due Date"
        '
        'ItemGenPage
        '
        Me.ItemGenPage.BackColor = System.Drawing.SystemColors.Control
        Me.ItemGenPage.Controls.Add(Me.dtItemGen_DueDate)
        Me.ItemGenPage.Controls.Add(Me.edItemGen_Interval)
        Me.ItemGenPage.Controls.Add(Me.edItemGen_NextDue)
        Me.ItemGenPage.Controls.Add(Me.edItemGen_InstalledCW)
        Me.ItemGenPage.Controls.Add(Me.btnItemGen_EditInterval)
        Me.ItemGenPage.Controls.Add(Me.lblItemGen_DueDate)
        Me.ItemGenPage.Controls.Add(Me.lblItemGen_Interval)
        Me.ItemGenPage.Controls.Add(Me.lblItemGen_NextDue)
        Me.ItemGenPage.Controls.Add(Me.lblItemGen_InstalledCW)
        Me.ItemGenPage.Location = New System.Drawing.Point(4, 4)
        Me.ItemGenPage.Name = "ItemGenPage"
        Me.ItemGenPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ItemGenPage.Size = New System.Drawing.Size(248, 185)
        Me.ItemGenPage.TabIndex = 3
        Me.ItemGenPage.Text = "ItemGen"
        '
        'dtItemGen_DueDate
        '
        Me.dtItemGen_DueDate.EditValue = Nothing
        Me.dtItemGen_DueDate.Location = New System.Drawing.Point(107, 86)
        Me.dtItemGen_DueDate.Name = "dtItemGen_DueDate"
        Me.dtItemGen_DueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtItemGen_DueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtItemGen_DueDate.Size = New System.Drawing.Size(82, 20)
        Me.dtItemGen_DueDate.TabIndex = 67
        '
        'edItemGen_Interval
        '
        Me.edItemGen_Interval.Location = New System.Drawing.Point(107, 63)
        Me.edItemGen_Interval.MaxLength = 12
        Me.edItemGen_Interval.Name = "edItemGen_Interval"
        Me.edItemGen_Interval.Size = New System.Drawing.Size(82, 20)
        Me.edItemGen_Interval.TabIndex = 61
        '
        'edItemGen_NextDue
        '
        Me.edItemGen_NextDue.Location = New System.Drawing.Point(107, 40)
        Me.edItemGen_NextDue.MaxLength = 12
        Me.edItemGen_NextDue.Name = "edItemGen_NextDue"
        Me.edItemGen_NextDue.ReadOnly = True
        Me.edItemGen_NextDue.Size = New System.Drawing.Size(82, 20)
        Me.edItemGen_NextDue.TabIndex = 60
        '
        'edItemGen_InstalledCW
        '
        Me.edItemGen_InstalledCW.Location = New System.Drawing.Point(107, 17)
        Me.edItemGen_InstalledCW.MaxLength = 12
        Me.edItemGen_InstalledCW.Name = "edItemGen_InstalledCW"
        Me.edItemGen_InstalledCW.Size = New System.Drawing.Size(82, 20)
        Me.edItemGen_InstalledCW.TabIndex = 59
        '
        'btnItemGen_EditInterval
        '
        Me.btnItemGen_EditInterval.Location = New System.Drawing.Point(196, 62)
        Me.btnItemGen_EditInterval.Name = "btnItemGen_EditInterval"
        Me.btnItemGen_EditInterval.Size = New System.Drawing.Size(44, 23)
        Me.btnItemGen_EditInterval.TabIndex = 58
        Me.btnItemGen_EditInterval.Text = "&Edit"
        Me.btnItemGen_EditInterval.UseVisualStyleBackColor = True
        '
        'lblItemGen_DueDate
        '
        Me.lblItemGen_DueDate.AutoSize = True
        Me.lblItemGen_DueDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemGen_DueDate.Location = New System.Drawing.Point(44, 89)
        Me.lblItemGen_DueDate.Name = "lblItemGen_DueDate"
        Me.lblItemGen_DueDate.Size = New System.Drawing.Size(53, 13)
        Me.lblItemGen_DueDate.TabIndex = 57
        Me.lblItemGen_DueDate.Text = "Due Date"
        '
        'lblItemGen_Interval
        '
        Me.lblItemGen_Interval.AutoSize = True
        Me.lblItemGen_Interval.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemGen_Interval.Location = New System.Drawing.Point(55, 67)
        Me.lblItemGen_Interval.Name = "lblItemGen_Interval"
        Me.lblItemGen_Interval.Size = New System.Drawing.Size(42, 13)
        Me.lblItemGen_Interval.TabIndex = 56
        Me.lblItemGen_Interval.Text = "Interval"
        '
        'lblItemGen_NextDue
        '
        Me.lblItemGen_NextDue.AutoSize = True
        Me.lblItemGen_NextDue.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemGen_NextDue.Location = New System.Drawing.Point(46, 43)
        Me.lblItemGen_NextDue.Name = "lblItemGen_NextDue"
        Me.lblItemGen_NextDue.Size = New System.Drawing.Size(52, 13)
        Me.lblItemGen_NextDue.TabIndex = 55
        Me.lblItemGen_NextDue.Text = "Next Due"
        '
        'lblItemGen_InstalledCW
        '
        Me.lblItemGen_InstalledCW.AutoSize = True
        Me.lblItemGen_InstalledCW.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemGen_InstalledCW.Location = New System.Drawing.Point(17, 20)
        Me.lblItemGen_InstalledCW.Name = "lblItemGen_InstalledCW"
        Me.lblItemGen_InstalledCW.Size = New System.Drawing.Size(84, 13)
        Me.lblItemGen_InstalledCW.TabIndex = 54
        Me.lblItemGen_InstalledCW.Text = "Installed or C/W"
        '
        'ItemDateOnlyPage
        '
        Me.ItemDateOnlyPage.BackColor = System.Drawing.SystemColors.Control
        Me.ItemDateOnlyPage.Controls.Add(Me.dtItemDate_DateCW)
        Me.ItemDateOnlyPage.Controls.Add(Me.dtItemDate_DueDate)
        Me.ItemDateOnlyPage.Controls.Add(Me.edItemDate_IntervalDays)
        Me.ItemDateOnlyPage.Controls.Add(Me.lblItemDate_DueDate)
        Me.ItemDateOnlyPage.Controls.Add(Me.lblItemDate_IntervalDays)
        Me.ItemDateOnlyPage.Controls.Add(Me.lblItemDate_DateCW)
        Me.ItemDateOnlyPage.Location = New System.Drawing.Point(4, 4)
        Me.ItemDateOnlyPage.Name = "ItemDateOnlyPage"
        Me.ItemDateOnlyPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ItemDateOnlyPage.Size = New System.Drawing.Size(248, 185)
        Me.ItemDateOnlyPage.TabIndex = 4
        Me.ItemDateOnlyPage.Text = "ItemDate"
        '
        'dtItemDate_DateCW
        '
        Me.dtItemDate_DateCW.EditValue = Nothing
        Me.dtItemDate_DateCW.Location = New System.Drawing.Point(107, 17)
        Me.dtItemDate_DateCW.Name = "dtItemDate_DateCW"
        Me.dtItemDate_DateCW.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtItemDate_DateCW.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtItemDate_DateCW.Size = New System.Drawing.Size(86, 20)
        Me.dtItemDate_DateCW.TabIndex = 67
        '
        'dtItemDate_DueDate
        '
        Me.dtItemDate_DueDate.EditValue = Nothing
        Me.dtItemDate_DueDate.Location = New System.Drawing.Point(107, 42)
        Me.dtItemDate_DueDate.Name = "dtItemDate_DueDate"
        Me.dtItemDate_DueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtItemDate_DueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtItemDate_DueDate.Size = New System.Drawing.Size(86, 20)
        Me.dtItemDate_DueDate.TabIndex = 68
        '
        'edItemDate_IntervalDays
        '
        Me.edItemDate_IntervalDays.Location = New System.Drawing.Point(84, 127)
        Me.edItemDate_IntervalDays.MaxLength = 12
        Me.edItemDate_IntervalDays.Name = "edItemDate_IntervalDays"
        Me.edItemDate_IntervalDays.Size = New System.Drawing.Size(42, 20)
        Me.edItemDate_IntervalDays.TabIndex = 69
        Me.edItemDate_IntervalDays.Visible = False
        '
        'lblItemDate_DueDate
        '
        Me.lblItemDate_DueDate.AutoSize = True
        Me.lblItemDate_DueDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemDate_DueDate.Location = New System.Drawing.Point(48, 45)
        Me.lblItemDate_DueDate.Name = "lblItemDate_DueDate"
        Me.lblItemDate_DueDate.Size = New System.Drawing.Size(53, 13)
        Me.lblItemDate_DueDate.TabIndex = 66
        Me.lblItemDate_DueDate.Text = "Due Date"
        '
        'lblItemDate_IntervalDays
        '
        Me.lblItemDate_IntervalDays.AutoSize = True
        Me.lblItemDate_IntervalDays.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemDate_IntervalDays.Location = New System.Drawing.Point(29, 130)
        Me.lblItemDate_IntervalDays.Name = "lblItemDate_IntervalDays"
        Me.lblItemDate_IntervalDays.Size = New System.Drawing.Size(69, 13)
        Me.lblItemDate_IntervalDays.TabIndex = 64
        Me.lblItemDate_IntervalDays.Text = "Interval Days"
        Me.lblItemDate_IntervalDays.Visible = False
        '
        'lblItemDate_DateCW
        '
        Me.lblItemDate_DateCW.AutoSize = True
        Me.lblItemDate_DateCW.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemDate_DateCW.Location = New System.Drawing.Point(3, 20)
        Me.lblItemDate_DateCW.Name = "lblItemDate_DateCW"
        Me.lblItemDate_DateCW.Size = New System.Drawing.Size(98, 13)
        Me.lblItemDate_DateCW.TabIndex = 63
        Me.lblItemDate_DateCW.Text = "Install or C/W Date"
        '
        'checkOnConditionItem
        '
        Me.checkOnConditionItem.AutoSize = True
        Me.checkOnConditionItem.Location = New System.Drawing.Point(8, 133)
        Me.checkOnConditionItem.Name = "checkOnConditionItem"
        Me.checkOnConditionItem.Size = New System.Drawing.Size(110, 17)
        Me.checkOnConditionItem.TabIndex = 0
        Me.checkOnConditionItem.Text = "On-Condition Item"
        Me.ToolTipInfo.SetToolTip(Me.checkOnConditionItem, "Item due when it's condition requires replacement")
        Me.checkOnConditionItem.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(656, 9)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(58, 23)
        Me.btnClear.TabIndex = 33
        Me.btnClear.Text = "C&lear"
        Me.ToolTipInfo.SetToolTip(Me.btnClear, "Quickly clear all control contents")
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(656, 285)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(58, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "&Apply"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(656, 311)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(58, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
        '
        'btnDeleteDocument
        '
        Me.btnDeleteDocument.Enabled = False
        Me.btnDeleteDocument.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteDocument.Location = New System.Drawing.Point(26, 263)
        Me.btnDeleteDocument.Name = "btnDeleteDocument"
        Me.btnDeleteDocument.Size = New System.Drawing.Size(59, 23)
        Me.btnDeleteDocument.TabIndex = 40
        Me.btnDeleteDocument.Text = "&Delete"
        Me.ToolTipInfo.SetToolTip(Me.btnDeleteDocument, "Delete selected document from library")
        Me.btnDeleteDocument.UseVisualStyleBackColor = True
        '
        'imgCalculator
        '
        Me.imgCalculator.Image = CType(resources.GetObject("imgCalculator.Image"), System.Drawing.Image)
        Me.imgCalculator.Location = New System.Drawing.Point(668, 245)
        Me.imgCalculator.Name = "imgCalculator"
        Me.imgCalculator.Size = New System.Drawing.Size(32, 30)
        Me.imgCalculator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCalculator.TabIndex = 34
        Me.imgCalculator.TabStop = False
        Me.ToolTipInfo.SetToolTip(Me.imgCalculator, "Date interval calculator")
        '
        'btnOpenDocument
        '
        Me.btnOpenDocument.Location = New System.Drawing.Point(26, 237)
        Me.btnOpenDocument.Name = "btnOpenDocument"
        Me.btnOpenDocument.Size = New System.Drawing.Size(59, 23)
        Me.btnOpenDocument.TabIndex = 42
        Me.btnOpenDocument.Text = "&Open"
        Me.ToolTipInfo.SetToolTip(Me.btnOpenDocument, "Open selected document")
        Me.btnOpenDocument.UseVisualStyleBackColor = True
        '
        'btnBrowseDocuments
        '
        Me.btnBrowseDocuments.Location = New System.Drawing.Point(26, 288)
        Me.btnBrowseDocuments.Name = "btnBrowseDocuments"
        Me.btnBrowseDocuments.Size = New System.Drawing.Size(59, 23)
        Me.btnBrowseDocuments.TabIndex = 44
        Me.btnBrowseDocuments.Text = "&Browse..."
        Me.ToolTipInfo.SetToolTip(Me.btnBrowseDocuments, "Browse for documents to associate")
        Me.btnBrowseDocuments.UseVisualStyleBackColor = True
        '
        'edTaskNotes
        '
        Me.edTaskNotes.Location = New System.Drawing.Point(88, 155)
        Me.edTaskNotes.Multiline = True
        Me.edTaskNotes.Name = "edTaskNotes"
        Me.edTaskNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edTaskNotes.Size = New System.Drawing.Size(278, 44)
        Me.edTaskNotes.TabIndex = 7
        Me.ToolTipInfo.SetToolTip(Me.edTaskNotes, "Notes to assist mechanic with task.  Printed on Work Card.")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(13, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 17)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "*"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(4, 402)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 17)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 402)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Indicates required entry"
        '
        'staticAssocDocuments
        '
        Me.staticAssocDocuments.Location = New System.Drawing.Point(20, 203)
        Me.staticAssocDocuments.Name = "staticAssocDocuments"
        Me.staticAssocDocuments.Size = New System.Drawing.Size(62, 34)
        Me.staticAssocDocuments.TabIndex = 39
        Me.staticAssocDocuments.Text = "Associated Documents"
        '
        'DocumentsListView
        '
        Me.DocumentsListView.AllowDrop = True
        Me.DocumentsListView.BackColor = System.Drawing.Color.White
        Me.DocumentsListView.BackgroundImage = My.Resources.Resources.BackGroundBooks
        Me.DocumentsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.DocumentsListView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DocumentsListView.FullRowSelect = True
        Me.DocumentsListView.GridLines = True
        Me.DocumentsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.DocumentsListView.HideSelection = False
        Me.DocumentsListView.Location = New System.Drawing.Point(88, 202)
        Me.DocumentsListView.MultiSelect = False
        Me.DocumentsListView.Name = "DocumentsListView"
        Me.DocumentsListView.Size = New System.Drawing.Size(278, 112)
        Me.DocumentsListView.TabIndex = 38
        Me.DocumentsListView.UseCompatibleStateImageBehavior = False
        Me.DocumentsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Description"
        Me.ColumnHeader1.Width = 280
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Document Name"
        Me.ColumnHeader2.Width = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 158)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Task Notes"
        '
        'EmptyDateMsg
        '
        Me.EmptyDateMsg.ContainerControl = Me
        Me.EmptyDateMsg.Icon = CType(resources.GetObject("EmptyDateMsg.Icon"), System.Drawing.Icon)
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.Title = "Browse for documents to associate"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label11.Location = New System.Drawing.Point(662, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 43)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Date Interval Calc."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edInsRefNum
        '
        Me.edInsRefNum.Location = New System.Drawing.Point(271, 6)
        Me.edInsRefNum.MaxLength = 50
        Me.edInsRefNum.Name = "edInsRefNum"
        Me.edInsRefNum.Size = New System.Drawing.Size(95, 20)
        Me.edInsRefNum.TabIndex = 46
        '
        'lblIRN
        '
        Me.lblIRN.AutoSize = True
        Me.lblIRN.Location = New System.Drawing.Point(237, 9)
        Me.lblIRN.Name = "lblIRN"
        Me.lblIRN.Size = New System.Drawing.Size(26, 13)
        Me.lblIRN.TabIndex = 47
        Me.lblIRN.Text = "IRN"
        '
        'CreateItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 423)
        Me.Controls.Add(Me.lblIRN)
        Me.Controls.Add(Me.edInsRefNum)
        Me.Controls.Add(Me.imgCalculator)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnBrowseDocuments)
        Me.Controls.Add(Me.btnOpenDocument)
        Me.Controls.Add(Me.edTaskNotes)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnDeleteDocument)
        Me.Controls.Add(Me.staticAssocDocuments)
        Me.Controls.Add(Me.DocumentsListView)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.edCreatedOn)
        Me.Controls.Add(Me.edModifiedBy)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.edNotes)
        Me.Controls.Add(Me.edSerialNum)
        Me.Controls.Add(Me.edATA)
        Me.Controls.Add(Me.edLocation)
        Me.Controls.Add(Me.edAssyPartNum)
        Me.Controls.Add(Me.edItemDesc)
        Me.Controls.Add(Me.cbItemType)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Item"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AccumUsageGroupBox.ResumeLayout(False)
        Me.AccumUsageGroupBox.PerformLayout()
        Me.ProfileTabControl.ResumeLayout(False)
        Me.ComponentGenPage.ResumeLayout(False)
        Me.ComponentGenPage.PerformLayout()
        CType(Me.dtCompGen_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtCompGen_DueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComponentDateOnlyPage.ResumeLayout(False)
        Me.ComponentDateOnlyPage.PerformLayout()
        CType(Me.dtCompDate_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtCompDate_DueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtCompDate_InstalledDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtCompDate_InstalledDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemGenPage.ResumeLayout(False)
        Me.ItemGenPage.PerformLayout()
        CType(Me.dtItemGen_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtItemGen_DueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemDateOnlyPage.ResumeLayout(False)
        Me.ItemDateOnlyPage.PerformLayout()
        CType(Me.dtItemDate_DateCW.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtItemDate_DateCW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtItemDate_DueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtItemDate_DueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCalculator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptyDateMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
