<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppOptions))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alert Days")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Security")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Exclusive Use")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Refresh")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Settings", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode4, TreeNode2, TreeNode5})
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.CustomizePage = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.CustomExclusivePage = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnExclusiveUseNo = New System.Windows.Forms.Button()
        Me.btnExclusiveUseYes = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CustomAlertPage = New System.Windows.Forms.TabPage()
        Me.btnAlertDaysSave = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.numAlertDays = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CustomSecurityPage = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSecurityDisableSecurity = New System.Windows.Forms.Button()
        Me.btnSecurityEnableSecurity = New System.Windows.Forms.Button()
        Me.RefreshAirframeListPage = New System.Windows.Forms.TabPage()
        Me.staticRefreshListMsg = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.numRefreshInterval = New System.Windows.Forms.NumericUpDown()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.SettingsTreeView = New System.Windows.Forms.TreeView()
        Me.ManageTabsPage = New System.Windows.Forms.TabPage()
        Me.ManageTabCtrl = New System.Windows.Forms.TabControl()
        Me.AirframeTabPage = New System.Windows.Forms.TabPage()
        Me.edAirframeLabel = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.imgAirframe = New System.Windows.Forms.PictureBox()
        Me.comboAirframeImagePath = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Eng1TabPage = New System.Windows.Forms.TabPage()
        Me.edEng1Label = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.comboEng1ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.imgEng1 = New System.Windows.Forms.PictureBox()
        Me.Eng2TabPage = New System.Windows.Forms.TabPage()
        Me.edEng2Label = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comboEng2ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.imgEng2 = New System.Windows.Forms.PictureBox()
        Me.Eng3TabPage = New System.Windows.Forms.TabPage()
        Me.edEng3Label = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.comboEng3ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.imgEng3 = New System.Windows.Forms.PictureBox()
        Me.Eng4TabPage = New System.Windows.Forms.TabPage()
        Me.edEng4Label = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.comboEng4ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.imgEng4 = New System.Windows.Forms.PictureBox()
        Me.Prop1TabPage = New System.Windows.Forms.TabPage()
        Me.edProp1Label = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.comboProp1ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.imgProp1 = New System.Windows.Forms.PictureBox()
        Me.Prop2TabPage = New System.Windows.Forms.TabPage()
        Me.edProp2Label = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.comboProp2ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.imgProp2 = New System.Windows.Forms.PictureBox()
        Me.Prop3TabPage = New System.Windows.Forms.TabPage()
        Me.edProp3Label = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.comboProp3ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.imgProp3 = New System.Windows.Forms.PictureBox()
        Me.Prop4TabPage = New System.Windows.Forms.TabPage()
        Me.edProp4Label = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.comboProp4ImagePath = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.imgProp4 = New System.Windows.Forms.PictureBox()
        Me.APUTabPage = New System.Windows.Forms.TabPage()
        Me.edAPULabel = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.imgAPU = New System.Windows.Forms.PictureBox()
        Me.comboAPUImagePath = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ColorDlg = New System.Windows.Forms.ColorDialog()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.staticStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BrowseImageFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.CustomizePage.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.CustomExclusivePage.SuspendLayout()
        Me.CustomAlertPage.SuspendLayout()
        CType(Me.numAlertDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomSecurityPage.SuspendLayout()
        Me.RefreshAirframeListPage.SuspendLayout()
        CType(Me.numRefreshInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ManageTabsPage.SuspendLayout()
        Me.ManageTabCtrl.SuspendLayout()
        Me.AirframeTabPage.SuspendLayout()
        CType(Me.imgAirframe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Eng1TabPage.SuspendLayout()
        CType(Me.imgEng1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Eng2TabPage.SuspendLayout()
        CType(Me.imgEng2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Eng3TabPage.SuspendLayout()
        CType(Me.imgEng3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Eng4TabPage.SuspendLayout()
        CType(Me.imgEng4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Prop1TabPage.SuspendLayout()
        CType(Me.imgProp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Prop2TabPage.SuspendLayout()
        CType(Me.imgProp2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Prop3TabPage.SuspendLayout()
        CType(Me.imgProp3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Prop4TabPage.SuspendLayout()
        CType(Me.imgProp4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.APUTabPage.SuspendLayout()
        CType(Me.imgAPU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.CustomizePage)
        Me.TabControl1.Controls.Add(Me.ManageTabsPage)
        Me.TabControl1.Location = New System.Drawing.Point(13, 13)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(511, 310)
        Me.TabControl1.TabIndex = 0
        '
        'CustomizePage
        '
        Me.CustomizePage.BackColor = System.Drawing.SystemColors.Control
        Me.CustomizePage.Controls.Add(Me.TabControl2)
        Me.CustomizePage.Controls.Add(Me.SettingsTreeView)
        Me.CustomizePage.Location = New System.Drawing.Point(4, 22)
        Me.CustomizePage.Name = "CustomizePage"
        Me.CustomizePage.Padding = New System.Windows.Forms.Padding(3)
        Me.CustomizePage.Size = New System.Drawing.Size(503, 284)
        Me.CustomizePage.TabIndex = 0
        Me.CustomizePage.Text = "Customize"
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl2.Controls.Add(Me.CustomExclusivePage)
        Me.TabControl2.Controls.Add(Me.CustomAlertPage)
        Me.TabControl2.Controls.Add(Me.CustomSecurityPage)
        Me.TabControl2.Controls.Add(Me.RefreshAirframeListPage)
        Me.TabControl2.Location = New System.Drawing.Point(139, -22)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(364, 277)
        Me.TabControl2.TabIndex = 1
        '
        'CustomExclusivePage
        '
        Me.CustomExclusivePage.BackColor = System.Drawing.SystemColors.Control
        Me.CustomExclusivePage.Controls.Add(Me.Label3)
        Me.CustomExclusivePage.Controls.Add(Me.TextBox1)
        Me.CustomExclusivePage.Controls.Add(Me.btnExclusiveUseNo)
        Me.CustomExclusivePage.Controls.Add(Me.btnExclusiveUseYes)
        Me.CustomExclusivePage.Controls.Add(Me.Label1)
        Me.CustomExclusivePage.Location = New System.Drawing.Point(4, 4)
        Me.CustomExclusivePage.Name = "CustomExclusivePage"
        Me.CustomExclusivePage.Padding = New System.Windows.Forms.Padding(3)
        Me.CustomExclusivePage.Size = New System.Drawing.Size(356, 251)
        Me.CustomExclusivePage.TabIndex = 0
        Me.CustomExclusivePage.Text = "Exclusive"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Exclusive Use"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 120)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(344, 93)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'btnExclusiveUseNo
        '
        Me.btnExclusiveUseNo.Location = New System.Drawing.Point(177, 86)
        Me.btnExclusiveUseNo.Name = "btnExclusiveUseNo"
        Me.btnExclusiveUseNo.Size = New System.Drawing.Size(51, 23)
        Me.btnExclusiveUseNo.TabIndex = 2
        Me.btnExclusiveUseNo.Text = "&No"
        Me.btnExclusiveUseNo.UseVisualStyleBackColor = True
        '
        'btnExclusiveUseYes
        '
        Me.btnExclusiveUseYes.Location = New System.Drawing.Point(120, 86)
        Me.btnExclusiveUseYes.Name = "btnExclusiveUseYes"
        Me.btnExclusiveUseYes.Size = New System.Drawing.Size(51, 23)
        Me.btnExclusiveUseYes.TabIndex = 1
        Me.btnExclusiveUseYes.Text = "&Yes"
        Me.btnExclusiveUseYes.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(47, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Do you always want to open files with exclusive edit privledges?"
        '
        'CustomAlertPage
        '
        Me.CustomAlertPage.BackColor = System.Drawing.SystemColors.Control
        Me.CustomAlertPage.Controls.Add(Me.btnAlertDaysSave)
        Me.CustomAlertPage.Controls.Add(Me.Label4)
        Me.CustomAlertPage.Controls.Add(Me.TextBox2)
        Me.CustomAlertPage.Controls.Add(Me.numAlertDays)
        Me.CustomAlertPage.Controls.Add(Me.Label2)
        Me.CustomAlertPage.Location = New System.Drawing.Point(4, 4)
        Me.CustomAlertPage.Name = "CustomAlertPage"
        Me.CustomAlertPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CustomAlertPage.Size = New System.Drawing.Size(356, 251)
        Me.CustomAlertPage.TabIndex = 1
        Me.CustomAlertPage.Text = "Alert"
        '
        'btnAlertDaysSave
        '
        Me.btnAlertDaysSave.Location = New System.Drawing.Point(254, 87)
        Me.btnAlertDaysSave.Name = "btnAlertDaysSave"
        Me.btnAlertDaysSave.Size = New System.Drawing.Size(62, 23)
        Me.btnAlertDaysSave.TabIndex = 6
        Me.btnAlertDaysSave.Text = "&Apply"
        Me.btnAlertDaysSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Alert Days"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(6, 116)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(344, 97)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = "You can specify the number of days that you want to be warned before an item beco" & _
            "mes due." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "During the warning (" & _
            "or alert) period, pending items will be hilighted in yellow."
        '
        'numAlertDays
        '
        Me.numAlertDays.Location = New System.Drawing.Point(254, 61)
        Me.numAlertDays.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numAlertDays.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numAlertDays.Name = "numAlertDays"
        Me.numAlertDays.Size = New System.Drawing.Size(62, 20)
        Me.numAlertDays.TabIndex = 1
        Me.numAlertDays.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Number of days to warn before item due"
        '
        'CustomSecurityPage
        '
        Me.CustomSecurityPage.BackColor = System.Drawing.SystemColors.Control
        Me.CustomSecurityPage.Controls.Add(Me.TextBox3)
        Me.CustomSecurityPage.Controls.Add(Me.Label7)
        Me.CustomSecurityPage.Controls.Add(Me.btnSecurityDisableSecurity)
        Me.CustomSecurityPage.Controls.Add(Me.btnSecurityEnableSecurity)
        Me.CustomSecurityPage.Location = New System.Drawing.Point(4, 4)
        Me.CustomSecurityPage.Name = "CustomSecurityPage"
        Me.CustomSecurityPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CustomSecurityPage.Size = New System.Drawing.Size(356, 251)
        Me.CustomSecurityPage.TabIndex = 4
        Me.CustomSecurityPage.Text = "Security"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(9, 90)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(334, 123)
        Me.TextBox3.TabIndex = 6
        Me.TextBox3.Text = resources.GetString("TextBox3.Text")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Security"
        '
        'btnSecurityDisableSecurity
        '
        Me.btnSecurityDisableSecurity.Location = New System.Drawing.Point(181, 52)
        Me.btnSecurityDisableSecurity.Name = "btnSecurityDisableSecurity"
        Me.btnSecurityDisableSecurity.Size = New System.Drawing.Size(113, 23)
        Me.btnSecurityDisableSecurity.TabIndex = 1
        Me.btnSecurityDisableSecurity.Text = "Disable Security"
        Me.btnSecurityDisableSecurity.UseVisualStyleBackColor = True
        '
        'btnSecurityEnableSecurity
        '
        Me.btnSecurityEnableSecurity.Location = New System.Drawing.Point(52, 52)
        Me.btnSecurityEnableSecurity.Name = "btnSecurityEnableSecurity"
        Me.btnSecurityEnableSecurity.Size = New System.Drawing.Size(113, 23)
        Me.btnSecurityEnableSecurity.TabIndex = 0
        Me.btnSecurityEnableSecurity.Text = "Enable Security"
        Me.btnSecurityEnableSecurity.UseVisualStyleBackColor = True
        '
        'RefreshAirframeListPage
        '
        Me.RefreshAirframeListPage.BackColor = System.Drawing.SystemColors.Control
        Me.RefreshAirframeListPage.Controls.Add(Me.staticRefreshListMsg)
        Me.RefreshAirframeListPage.Controls.Add(Me.Label40)
        Me.RefreshAirframeListPage.Controls.Add(Me.Label39)
        Me.RefreshAirframeListPage.Controls.Add(Me.numRefreshInterval)
        Me.RefreshAirframeListPage.Controls.Add(Me.TextBox5)
        Me.RefreshAirframeListPage.Controls.Add(Me.Label38)
        Me.RefreshAirframeListPage.Location = New System.Drawing.Point(4, 4)
        Me.RefreshAirframeListPage.Name = "RefreshAirframeListPage"
        Me.RefreshAirframeListPage.Padding = New System.Windows.Forms.Padding(3)
        Me.RefreshAirframeListPage.Size = New System.Drawing.Size(356, 251)
        Me.RefreshAirframeListPage.TabIndex = 5
        Me.RefreshAirframeListPage.Text = "Refresh"
        '
        'staticRefreshListMsg
        '
        Me.staticRefreshListMsg.AutoSize = True
        Me.staticRefreshListMsg.ForeColor = System.Drawing.Color.Blue
        Me.staticRefreshListMsg.Location = New System.Drawing.Point(115, 85)
        Me.staticRefreshListMsg.Name = "staticRefreshListMsg"
        Me.staticRefreshListMsg.Size = New System.Drawing.Size(224, 13)
        Me.staticRefreshListMsg.TabIndex = 14
        Me.staticRefreshListMsg.Text = "Airframe list will NOT be updated automatically"
        Me.staticRefreshListMsg.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(172, 62)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(49, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "Seconds"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(40, 62)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(74, 13)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Refresh Every"
        '
        'numRefreshInterval
        '
        Me.numRefreshInterval.Location = New System.Drawing.Point(118, 60)
        Me.numRefreshInterval.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.numRefreshInterval.Name = "numRefreshInterval"
        Me.numRefreshInterval.Size = New System.Drawing.Size(50, 20)
        Me.numRefreshInterval.TabIndex = 11
        Me.numRefreshInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(13, 106)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(334, 105)
        Me.TextBox5.TabIndex = 10
        Me.TextBox5.Text = resources.GetString("TextBox5.Text")
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(10, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(172, 13)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "Refresh Airframe List Interval"
        '
        'SettingsTreeView
        '
        Me.SettingsTreeView.Location = New System.Drawing.Point(7, 7)
        Me.SettingsTreeView.Name = "SettingsTreeView"
        TreeNode1.Name = "NodeAlertDays"
        TreeNode1.Text = "Alert Days"
        TreeNode1.ToolTipText = "Warning days for due items"
        TreeNode2.Name = "NodeSecurity"
        TreeNode2.Text = "Security"
        TreeNode2.ToolTipText = "Enable / disable user authentication"
        TreeNode4.Name = "NodeExclusiveUse"
        TreeNode4.Text = "Exclusive Use"
        TreeNode5.Name = "NodeRefresh"
        TreeNode5.Text = "Refresh"
        TreeNode3.Name = "Node0"
        TreeNode3.Text = "Settings"
        Me.SettingsTreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        Me.SettingsTreeView.Size = New System.Drawing.Size(125, 188)
        Me.SettingsTreeView.TabIndex = 0
        '
        'ManageTabsPage
        '
        Me.ManageTabsPage.BackColor = System.Drawing.SystemColors.Control
        Me.ManageTabsPage.Controls.Add(Me.ManageTabCtrl)
        Me.ManageTabsPage.Location = New System.Drawing.Point(4, 22)
        Me.ManageTabsPage.Name = "ManageTabsPage"
        Me.ManageTabsPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ManageTabsPage.Size = New System.Drawing.Size(503, 284)
        Me.ManageTabsPage.TabIndex = 1
        Me.ManageTabsPage.Text = "Manage Tabs"
        '
        'ManageTabCtrl
        '
        Me.ManageTabCtrl.Controls.Add(Me.AirframeTabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Eng1TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Eng2TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Eng3TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Eng4TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Prop1TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Prop2TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Prop3TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.Prop4TabPage)
        Me.ManageTabCtrl.Controls.Add(Me.APUTabPage)
        Me.ManageTabCtrl.Location = New System.Drawing.Point(7, 7)
        Me.ManageTabCtrl.Name = "ManageTabCtrl"
        Me.ManageTabCtrl.SelectedIndex = 0
        Me.ManageTabCtrl.Size = New System.Drawing.Size(490, 222)
        Me.ManageTabCtrl.TabIndex = 0
        '
        'AirframeTabPage
        '
        Me.AirframeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.AirframeTabPage.Controls.Add(Me.edAirframeLabel)
        Me.AirframeTabPage.Controls.Add(Me.Label9)
        Me.AirframeTabPage.Controls.Add(Me.Label8)
        Me.AirframeTabPage.Controls.Add(Me.imgAirframe)
        Me.AirframeTabPage.Controls.Add(Me.comboAirframeImagePath)
        Me.AirframeTabPage.Controls.Add(Me.Label6)
        Me.AirframeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AirframeTabPage.Name = "AirframeTabPage"
        Me.AirframeTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.AirframeTabPage.Size = New System.Drawing.Size(482, 196)
        Me.AirframeTabPage.TabIndex = 0
        Me.AirframeTabPage.Text = "Airframe"
        '
        'edAirframeLabel
        '
        Me.edAirframeLabel.Location = New System.Drawing.Point(79, 168)
        Me.edAirframeLabel.MaxLength = 13
        Me.edAirframeLabel.Name = "edAirframeLabel"
        Me.edAirframeLabel.Size = New System.Drawing.Size(105, 20)
        Me.edAirframeLabel.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(20, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Tab Label"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(30, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Preview"
        '
        'imgAirframe
        '
        Me.imgAirframe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgAirframe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgAirframe.Location = New System.Drawing.Point(79, 38)
        Me.imgAirframe.Name = "imgAirframe"
        Me.imgAirframe.Size = New System.Drawing.Size(197, 122)
        Me.imgAirframe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgAirframe.TabIndex = 3
        Me.imgAirframe.TabStop = False
        '
        'comboAirframeImagePath
        '
        Me.comboAirframeImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAirframeImagePath.FormattingEnabled = True
        Me.comboAirframeImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboAirframeImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboAirframeImagePath.Name = "comboAirframeImagePath"
        Me.comboAirframeImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboAirframeImagePath.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(6, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Select Image"
        '
        'Eng1TabPage
        '
        Me.Eng1TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Eng1TabPage.Controls.Add(Me.edEng1Label)
        Me.Eng1TabPage.Controls.Add(Me.Label10)
        Me.Eng1TabPage.Controls.Add(Me.Label11)
        Me.Eng1TabPage.Controls.Add(Me.comboEng1ImagePath)
        Me.Eng1TabPage.Controls.Add(Me.Label12)
        Me.Eng1TabPage.Controls.Add(Me.imgEng1)
        Me.Eng1TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Eng1TabPage.Name = "Eng1TabPage"
        Me.Eng1TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Eng1TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Eng1TabPage.TabIndex = 1
        Me.Eng1TabPage.Text = "Eng1"
        '
        'edEng1Label
        '
        Me.edEng1Label.Location = New System.Drawing.Point(79, 168)
        Me.edEng1Label.MaxLength = 13
        Me.edEng1Label.Name = "edEng1Label"
        Me.edEng1Label.Size = New System.Drawing.Size(105, 20)
        Me.edEng1Label.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(20, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Tab Label"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(30, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Preview"
        '
        'comboEng1ImagePath
        '
        Me.comboEng1ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEng1ImagePath.FormattingEnabled = True
        Me.comboEng1ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboEng1ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboEng1ImagePath.Name = "comboEng1ImagePath"
        Me.comboEng1ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboEng1ImagePath.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(6, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Select Image"
        '
        'imgEng1
        '
        Me.imgEng1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgEng1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng1.Location = New System.Drawing.Point(79, 38)
        Me.imgEng1.Name = "imgEng1"
        Me.imgEng1.Size = New System.Drawing.Size(197, 122)
        Me.imgEng1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng1.TabIndex = 9
        Me.imgEng1.TabStop = False
        '
        'Eng2TabPage
        '
        Me.Eng2TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Eng2TabPage.Controls.Add(Me.edEng2Label)
        Me.Eng2TabPage.Controls.Add(Me.Label13)
        Me.Eng2TabPage.Controls.Add(Me.Label14)
        Me.Eng2TabPage.Controls.Add(Me.comboEng2ImagePath)
        Me.Eng2TabPage.Controls.Add(Me.Label15)
        Me.Eng2TabPage.Controls.Add(Me.imgEng2)
        Me.Eng2TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Eng2TabPage.Name = "Eng2TabPage"
        Me.Eng2TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Eng2TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Eng2TabPage.TabIndex = 2
        Me.Eng2TabPage.Text = "Eng2"
        '
        'edEng2Label
        '
        Me.edEng2Label.Location = New System.Drawing.Point(79, 168)
        Me.edEng2Label.MaxLength = 13
        Me.edEng2Label.Name = "edEng2Label"
        Me.edEng2Label.Size = New System.Drawing.Size(105, 20)
        Me.edEng2Label.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(20, 171)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Tab Label"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(30, 41)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Preview"
        '
        'comboEng2ImagePath
        '
        Me.comboEng2ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEng2ImagePath.FormattingEnabled = True
        Me.comboEng2ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboEng2ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboEng2ImagePath.Name = "comboEng2ImagePath"
        Me.comboEng2ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboEng2ImagePath.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(6, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Select Image"
        '
        'imgEng2
        '
        Me.imgEng2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgEng2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng2.Location = New System.Drawing.Point(79, 38)
        Me.imgEng2.Name = "imgEng2"
        Me.imgEng2.Size = New System.Drawing.Size(197, 122)
        Me.imgEng2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng2.TabIndex = 9
        Me.imgEng2.TabStop = False
        '
        'Eng3TabPage
        '
        Me.Eng3TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Eng3TabPage.Controls.Add(Me.edEng3Label)
        Me.Eng3TabPage.Controls.Add(Me.Label16)
        Me.Eng3TabPage.Controls.Add(Me.Label17)
        Me.Eng3TabPage.Controls.Add(Me.comboEng3ImagePath)
        Me.Eng3TabPage.Controls.Add(Me.Label18)
        Me.Eng3TabPage.Controls.Add(Me.imgEng3)
        Me.Eng3TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Eng3TabPage.Name = "Eng3TabPage"
        Me.Eng3TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Eng3TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Eng3TabPage.TabIndex = 3
        Me.Eng3TabPage.Text = "Eng3"
        '
        'edEng3Label
        '
        Me.edEng3Label.Location = New System.Drawing.Point(79, 168)
        Me.edEng3Label.MaxLength = 13
        Me.edEng3Label.Name = "edEng3Label"
        Me.edEng3Label.Size = New System.Drawing.Size(105, 20)
        Me.edEng3Label.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(20, 171)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Tab Label"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(30, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Preview"
        '
        'comboEng3ImagePath
        '
        Me.comboEng3ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEng3ImagePath.FormattingEnabled = True
        Me.comboEng3ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboEng3ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboEng3ImagePath.Name = "comboEng3ImagePath"
        Me.comboEng3ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboEng3ImagePath.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(6, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Select Image"
        '
        'imgEng3
        '
        Me.imgEng3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgEng3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng3.Location = New System.Drawing.Point(79, 38)
        Me.imgEng3.Name = "imgEng3"
        Me.imgEng3.Size = New System.Drawing.Size(197, 122)
        Me.imgEng3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng3.TabIndex = 9
        Me.imgEng3.TabStop = False
        '
        'Eng4TabPage
        '
        Me.Eng4TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Eng4TabPage.Controls.Add(Me.edEng4Label)
        Me.Eng4TabPage.Controls.Add(Me.Label19)
        Me.Eng4TabPage.Controls.Add(Me.Label20)
        Me.Eng4TabPage.Controls.Add(Me.comboEng4ImagePath)
        Me.Eng4TabPage.Controls.Add(Me.Label21)
        Me.Eng4TabPage.Controls.Add(Me.imgEng4)
        Me.Eng4TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Eng4TabPage.Name = "Eng4TabPage"
        Me.Eng4TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Eng4TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Eng4TabPage.TabIndex = 4
        Me.Eng4TabPage.Text = "Eng4"
        '
        'edEng4Label
        '
        Me.edEng4Label.Location = New System.Drawing.Point(79, 168)
        Me.edEng4Label.MaxLength = 13
        Me.edEng4Label.Name = "edEng4Label"
        Me.edEng4Label.Size = New System.Drawing.Size(105, 20)
        Me.edEng4Label.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(20, 171)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Tab Label"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(30, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Preview"
        '
        'comboEng4ImagePath
        '
        Me.comboEng4ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEng4ImagePath.FormattingEnabled = True
        Me.comboEng4ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboEng4ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboEng4ImagePath.Name = "comboEng4ImagePath"
        Me.comboEng4ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboEng4ImagePath.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Location = New System.Drawing.Point(6, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Select Image"
        '
        'imgEng4
        '
        Me.imgEng4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgEng4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgEng4.Location = New System.Drawing.Point(79, 38)
        Me.imgEng4.Name = "imgEng4"
        Me.imgEng4.Size = New System.Drawing.Size(197, 122)
        Me.imgEng4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgEng4.TabIndex = 9
        Me.imgEng4.TabStop = False
        '
        'Prop1TabPage
        '
        Me.Prop1TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Prop1TabPage.Controls.Add(Me.edProp1Label)
        Me.Prop1TabPage.Controls.Add(Me.Label22)
        Me.Prop1TabPage.Controls.Add(Me.Label23)
        Me.Prop1TabPage.Controls.Add(Me.comboProp1ImagePath)
        Me.Prop1TabPage.Controls.Add(Me.Label24)
        Me.Prop1TabPage.Controls.Add(Me.imgProp1)
        Me.Prop1TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Prop1TabPage.Name = "Prop1TabPage"
        Me.Prop1TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Prop1TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Prop1TabPage.TabIndex = 5
        Me.Prop1TabPage.Text = "Prop1"
        '
        'edProp1Label
        '
        Me.edProp1Label.Location = New System.Drawing.Point(79, 168)
        Me.edProp1Label.MaxLength = 13
        Me.edProp1Label.Name = "edProp1Label"
        Me.edProp1Label.Size = New System.Drawing.Size(105, 20)
        Me.edProp1Label.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Location = New System.Drawing.Point(20, 171)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Tab Label"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Location = New System.Drawing.Point(30, 41)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Preview"
        '
        'comboProp1ImagePath
        '
        Me.comboProp1ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProp1ImagePath.FormattingEnabled = True
        Me.comboProp1ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboProp1ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboProp1ImagePath.Name = "comboProp1ImagePath"
        Me.comboProp1ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboProp1ImagePath.TabIndex = 8
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Location = New System.Drawing.Point(6, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Select Image"
        '
        'imgProp1
        '
        Me.imgProp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgProp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgProp1.Location = New System.Drawing.Point(79, 38)
        Me.imgProp1.Name = "imgProp1"
        Me.imgProp1.Size = New System.Drawing.Size(197, 122)
        Me.imgProp1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProp1.TabIndex = 9
        Me.imgProp1.TabStop = False
        '
        'Prop2TabPage
        '
        Me.Prop2TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Prop2TabPage.Controls.Add(Me.edProp2Label)
        Me.Prop2TabPage.Controls.Add(Me.Label25)
        Me.Prop2TabPage.Controls.Add(Me.Label26)
        Me.Prop2TabPage.Controls.Add(Me.comboProp2ImagePath)
        Me.Prop2TabPage.Controls.Add(Me.Label27)
        Me.Prop2TabPage.Controls.Add(Me.imgProp2)
        Me.Prop2TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Prop2TabPage.Name = "Prop2TabPage"
        Me.Prop2TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Prop2TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Prop2TabPage.TabIndex = 6
        Me.Prop2TabPage.Text = "Prop2"
        '
        'edProp2Label
        '
        Me.edProp2Label.Location = New System.Drawing.Point(79, 168)
        Me.edProp2Label.MaxLength = 13
        Me.edProp2Label.Name = "edProp2Label"
        Me.edProp2Label.Size = New System.Drawing.Size(105, 20)
        Me.edProp2Label.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Location = New System.Drawing.Point(20, 171)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "Tab Label"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(30, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 13)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Preview"
        '
        'comboProp2ImagePath
        '
        Me.comboProp2ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProp2ImagePath.FormattingEnabled = True
        Me.comboProp2ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboProp2ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboProp2ImagePath.Name = "comboProp2ImagePath"
        Me.comboProp2ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboProp2ImagePath.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Location = New System.Drawing.Point(6, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Select Image"
        '
        'imgProp2
        '
        Me.imgProp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgProp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgProp2.Location = New System.Drawing.Point(79, 38)
        Me.imgProp2.Name = "imgProp2"
        Me.imgProp2.Size = New System.Drawing.Size(197, 122)
        Me.imgProp2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProp2.TabIndex = 9
        Me.imgProp2.TabStop = False
        '
        'Prop3TabPage
        '
        Me.Prop3TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Prop3TabPage.Controls.Add(Me.edProp3Label)
        Me.Prop3TabPage.Controls.Add(Me.Label28)
        Me.Prop3TabPage.Controls.Add(Me.Label29)
        Me.Prop3TabPage.Controls.Add(Me.comboProp3ImagePath)
        Me.Prop3TabPage.Controls.Add(Me.Label30)
        Me.Prop3TabPage.Controls.Add(Me.imgProp3)
        Me.Prop3TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Prop3TabPage.Name = "Prop3TabPage"
        Me.Prop3TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Prop3TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Prop3TabPage.TabIndex = 7
        Me.Prop3TabPage.Text = "Prop3"
        '
        'edProp3Label
        '
        Me.edProp3Label.Location = New System.Drawing.Point(79, 168)
        Me.edProp3Label.MaxLength = 13
        Me.edProp3Label.Name = "edProp3Label"
        Me.edProp3Label.Size = New System.Drawing.Size(105, 20)
        Me.edProp3Label.TabIndex = 12
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Location = New System.Drawing.Point(20, 171)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Tab Label"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(30, 41)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 13)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Preview"
        '
        'comboProp3ImagePath
        '
        Me.comboProp3ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProp3ImagePath.FormattingEnabled = True
        Me.comboProp3ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboProp3ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboProp3ImagePath.Name = "comboProp3ImagePath"
        Me.comboProp3ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboProp3ImagePath.TabIndex = 8
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Location = New System.Drawing.Point(6, 12)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Select Image"
        '
        'imgProp3
        '
        Me.imgProp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgProp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgProp3.Location = New System.Drawing.Point(79, 38)
        Me.imgProp3.Name = "imgProp3"
        Me.imgProp3.Size = New System.Drawing.Size(197, 122)
        Me.imgProp3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProp3.TabIndex = 9
        Me.imgProp3.TabStop = False
        '
        'Prop4TabPage
        '
        Me.Prop4TabPage.BackColor = System.Drawing.SystemColors.Control
        Me.Prop4TabPage.Controls.Add(Me.edProp4Label)
        Me.Prop4TabPage.Controls.Add(Me.Label31)
        Me.Prop4TabPage.Controls.Add(Me.Label32)
        Me.Prop4TabPage.Controls.Add(Me.comboProp4ImagePath)
        Me.Prop4TabPage.Controls.Add(Me.Label33)
        Me.Prop4TabPage.Controls.Add(Me.imgProp4)
        Me.Prop4TabPage.Location = New System.Drawing.Point(4, 22)
        Me.Prop4TabPage.Name = "Prop4TabPage"
        Me.Prop4TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Prop4TabPage.Size = New System.Drawing.Size(482, 196)
        Me.Prop4TabPage.TabIndex = 8
        Me.Prop4TabPage.Text = "Prop4"
        '
        'edProp4Label
        '
        Me.edProp4Label.Location = New System.Drawing.Point(79, 168)
        Me.edProp4Label.MaxLength = 13
        Me.edProp4Label.Name = "edProp4Label"
        Me.edProp4Label.Size = New System.Drawing.Size(105, 20)
        Me.edProp4Label.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Location = New System.Drawing.Point(20, 171)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Tab Label"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Location = New System.Drawing.Point(30, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 13)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Preview"
        '
        'comboProp4ImagePath
        '
        Me.comboProp4ImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProp4ImagePath.FormattingEnabled = True
        Me.comboProp4ImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_DEFAULT, K_IMG_PATH_BROWSE})
        Me.comboProp4ImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboProp4ImagePath.Name = "comboProp4ImagePath"
        Me.comboProp4ImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboProp4ImagePath.TabIndex = 8
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Location = New System.Drawing.Point(6, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Select Image"
        '
        'imgProp4
        '
        Me.imgProp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgProp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgProp4.Location = New System.Drawing.Point(79, 38)
        Me.imgProp4.Name = "imgProp4"
        Me.imgProp4.Size = New System.Drawing.Size(197, 122)
        Me.imgProp4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProp4.TabIndex = 9
        Me.imgProp4.TabStop = False
        '
        'APUTabPage
        '
        Me.APUTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.APUTabPage.Controls.Add(Me.edAPULabel)
        Me.APUTabPage.Controls.Add(Me.Label34)
        Me.APUTabPage.Controls.Add(Me.Label35)
        Me.APUTabPage.Controls.Add(Me.imgAPU)
        Me.APUTabPage.Controls.Add(Me.comboAPUImagePath)
        Me.APUTabPage.Controls.Add(Me.Label36)
        Me.APUTabPage.Location = New System.Drawing.Point(4, 22)
        Me.APUTabPage.Name = "APUTabPage"
        Me.APUTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.APUTabPage.Size = New System.Drawing.Size(482, 196)
        Me.APUTabPage.TabIndex = 9
        Me.APUTabPage.Text = "APU"
        '
        'edAPULabel
        '
        Me.edAPULabel.Location = New System.Drawing.Point(79, 168)
        Me.edAPULabel.MaxLength = 13
        Me.edAPULabel.Name = "edAPULabel"
        Me.edAPULabel.Size = New System.Drawing.Size(105, 20)
        Me.edAPULabel.TabIndex = 12
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Location = New System.Drawing.Point(20, 171)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "Tab Label"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Location = New System.Drawing.Point(30, 41)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(45, 13)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Preview"
        '
        'imgAPU
        '
        Me.imgAPU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgAPU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgAPU.Location = New System.Drawing.Point(79, 38)
        Me.imgAPU.Name = "imgAPU"
        Me.imgAPU.Size = New System.Drawing.Size(197, 122)
        Me.imgAPU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgAPU.TabIndex = 9
        Me.imgAPU.TabStop = False
        '
        'comboAPUImagePath
        '
        Me.comboAPUImagePath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAPUImagePath.FormattingEnabled = True
        Me.comboAPUImagePath.Items.AddRange(New Object() {K_IMG_PATH_NONE, K_IMG_PATH_BROWSE})
        Me.comboAPUImagePath.Location = New System.Drawing.Point(79, 9)
        Me.comboAPUImagePath.Name = "comboAPUImagePath"
        Me.comboAPUImagePath.Size = New System.Drawing.Size(302, 21)
        Me.comboAPUImagePath.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Location = New System.Drawing.Point(6, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(69, 13)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "Select Image"
        '
        'ColorDlg
        '
        Me.ColorDlg.AnyColor = True
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staticStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 262)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(532, 22)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 1
        '
        'staticStatusLabel
        '
        Me.staticStatusLabel.Name = "staticStatusLabel"
        Me.staticStatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.staticStatusLabel.Text = "Ready"
        '
        'StatusBarUpdateTimer
        '
        Me.StatusBarUpdateTimer.Enabled = True
        Me.StatusBarUpdateTimer.Interval = 2000
        '
        'BrowseImageFileDlg
        '
        Me.BrowseImageFileDlg.Filter = "Bitmap files|*.bmp|JPG files|*.jpg|JPeg files|*.jpeg"
        Me.BrowseImageFileDlg.Title = "Select image file"
        '
        'AppOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 284)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AppOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.TabControl1.ResumeLayout(False)
        Me.CustomizePage.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.CustomExclusivePage.ResumeLayout(False)
        Me.CustomExclusivePage.PerformLayout()
        Me.CustomAlertPage.ResumeLayout(False)
        Me.CustomAlertPage.PerformLayout()
        CType(Me.numAlertDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomSecurityPage.ResumeLayout(False)
        Me.CustomSecurityPage.PerformLayout()
        Me.RefreshAirframeListPage.ResumeLayout(False)
        Me.RefreshAirframeListPage.PerformLayout()
        CType(Me.numRefreshInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ManageTabsPage.ResumeLayout(False)
        Me.ManageTabCtrl.ResumeLayout(False)
        Me.AirframeTabPage.ResumeLayout(False)
        Me.AirframeTabPage.PerformLayout()
        CType(Me.imgAirframe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Eng1TabPage.ResumeLayout(False)
        Me.Eng1TabPage.PerformLayout()
        CType(Me.imgEng1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Eng2TabPage.ResumeLayout(False)
        Me.Eng2TabPage.PerformLayout()
        CType(Me.imgEng2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Eng3TabPage.ResumeLayout(False)
        Me.Eng3TabPage.PerformLayout()
        CType(Me.imgEng3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Eng4TabPage.ResumeLayout(False)
        Me.Eng4TabPage.PerformLayout()
        CType(Me.imgEng4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prop1TabPage.ResumeLayout(False)
        Me.Prop1TabPage.PerformLayout()
        CType(Me.imgProp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prop2TabPage.ResumeLayout(False)
        Me.Prop2TabPage.PerformLayout()
        CType(Me.imgProp2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prop3TabPage.ResumeLayout(False)
        Me.Prop3TabPage.PerformLayout()
        CType(Me.imgProp3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prop4TabPage.ResumeLayout(False)
        Me.Prop4TabPage.PerformLayout()
        CType(Me.imgProp4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.APUTabPage.ResumeLayout(False)
        Me.APUTabPage.PerformLayout()
        CType(Me.imgAPU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CustomizePage As System.Windows.Forms.TabPage
    Friend WithEvents ManageTabsPage As System.Windows.Forms.TabPage
    Friend WithEvents SettingsTreeView As System.Windows.Forms.TreeView
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents CustomExclusivePage As System.Windows.Forms.TabPage
    Friend WithEvents CustomAlertPage As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnExclusiveUseNo As System.Windows.Forms.Button
    Friend WithEvents btnExclusiveUseYes As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents numAlertDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CustomSecurityPage As System.Windows.Forms.TabPage
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSecurityDisableSecurity As System.Windows.Forms.Button
    Friend WithEvents btnSecurityEnableSecurity As System.Windows.Forms.Button
    Friend WithEvents ColorDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents btnAlertDaysSave As System.Windows.Forms.Button
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents staticStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarUpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents ManageTabCtrl As System.Windows.Forms.TabControl
    Friend WithEvents AirframeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents Eng1TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Eng2TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Eng3TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Eng4TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Prop1TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Prop2TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Prop3TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Prop4TabPage As System.Windows.Forms.TabPage
    Friend WithEvents APUTabPage As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents imgAirframe As System.Windows.Forms.PictureBox
    Friend WithEvents comboAirframeImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edAirframeLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edEng1Label As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents imgEng1 As System.Windows.Forms.PictureBox
    Friend WithEvents comboEng1ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents edEng2Label As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents imgEng2 As System.Windows.Forms.PictureBox
    Friend WithEvents comboEng2ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edEng3Label As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents imgEng3 As System.Windows.Forms.PictureBox
    Friend WithEvents comboEng3ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents edEng4Label As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents imgEng4 As System.Windows.Forms.PictureBox
    Friend WithEvents comboEng4ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents edProp1Label As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents imgProp1 As System.Windows.Forms.PictureBox
    Friend WithEvents comboProp1ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents edProp2Label As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents imgProp2 As System.Windows.Forms.PictureBox
    Friend WithEvents comboProp2ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents edProp3Label As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents imgProp3 As System.Windows.Forms.PictureBox
    Friend WithEvents comboProp3ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents edProp4Label As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents imgProp4 As System.Windows.Forms.PictureBox
    Friend WithEvents comboProp4ImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents edAPULabel As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents imgAPU As System.Windows.Forms.PictureBox
    Friend WithEvents comboAPUImagePath As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents BrowseImageFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RefreshAirframeListPage As System.Windows.Forms.TabPage
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents numRefreshInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents staticRefreshListMsg As System.Windows.Forms.Label
End Class
