Partial Class ZalvoNia
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalvoNia))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        'tbOSXAqua
        '
        Me.tbOSXAqua.Size = New System.Drawing.Size(163, 22)
        Me.tbOSXAqua.Tag = "8"
        Me.tbOSXAqua.Text = "Modern Aqua"
        '
        'tbOSXBrushed
        '
        Me.tbOSXBrushed.Name = "tbOSXBrushed"
        Me.tbOSXBrushed.Size = New System.Drawing.Size(163, 22)
        Me.tbOSXBrushed.Tag = "9"
        Me.tbOSXBrushed.Text = "Modern Brushed"
        '
        'tbOSXMetallic
        '
        Me.tbOSXMetallic.Name = "tbOSXMetallic"
        Me.tbOSXMetallic.Size = New System.Drawing.Size(163, 22)
        Me.tbOSXMetallic.Tag = "10"
        Me.tbOSXMetallic.Text = "Modern Metallic"
        '
        'AlwaysGrantExclusiveUseToolStripMenuItem
        '
        Me.AlwaysGrantExclusiveUseToolStripMenuItem.Name = "AlwaysGrantExclusiveUseToolStripMenuItem"
        Me.AlwaysGrantExclusiveUseToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.AlwaysGrantExclusiveUseToolStripMenuItem.Text = "Always Grant Exclusive Use..."
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveAnItemToShelfToolStripMenuItem, Me.ShelvedItemsToolStripMenuItem, Me.ToolStripSeparator3, Me.RemoveAnAssemblyToShelfToolStripMenuItem, Me.ShelvedAssembliesToolStripMenuItem, Me.ToolStripSeparator4, Me.EditDropdownListsToolStripMenuItem, Me.EditHourToolStripMenuItem})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.UtilitiesToolStripMenuItem.Text = "&Utilities"
        '
        'RemoveAnItemToShelfToolStripMenuItem
        '
        Me.RemoveAnItemToShelfToolStripMenuItem.Enabled = False
        Me.RemoveAnItemToShelfToolStripMenuItem.Name = "RemoveAnItemToShelfToolStripMenuItem"
        Me.RemoveAnItemToShelfToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.RemoveAnItemToShelfToolStripMenuItem.Text = "Remove an Item to Shelf"
        Me.RemoveAnItemToShelfToolStripMenuItem.ToolTipText = "Remove an item to the shelf"
        '
        'ShelvedItemsToolStripMenuItem
        '
        Me.ShelvedItemsToolStripMenuItem.Enabled = False
        Me.ShelvedItemsToolStripMenuItem.Name = "ShelvedItemsToolStripMenuItem"
        Me.ShelvedItemsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ShelvedItemsToolStripMenuItem.Text = "Shelved Items..."
        Me.ShelvedItemsToolStripMenuItem.ToolTipText = "Move shelf items onto selected aircraft component"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(224, 6)
        '
        'RemoveAnAssemblyToShelfToolStripMenuItem
        '
        Me.RemoveAnAssemblyToShelfToolStripMenuItem.Enabled = False
        Me.RemoveAnAssemblyToShelfToolStripMenuItem.Name = "RemoveAnAssemblyToShelfToolStripMenuItem"
        Me.RemoveAnAssemblyToShelfToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.RemoveAnAssemblyToShelfToolStripMenuItem.Text = "Remove an Assembly to Shelf"
        Me.RemoveAnAssemblyToShelfToolStripMenuItem.ToolTipText = "Move an entire assembly (engine, prop, etc) to shelf"
        '
        'ShelvedAssembliesToolStripMenuItem
        '
        Me.ShelvedAssembliesToolStripMenuItem.Enabled = False
        Me.ShelvedAssembliesToolStripMenuItem.Name = "ShelvedAssembliesToolStripMenuItem"
        Me.ShelvedAssembliesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ShelvedAssembliesToolStripMenuItem.Text = "Shelved Assemblies..."
        Me.ShelvedAssembliesToolStripMenuItem.ToolTipText = "Restore (assembly) item to selected aircraft"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(224, 6)
        '
        'EditDropdownListsToolStripMenuItem
        '
        Me.EditDropdownListsToolStripMenuItem.Name = "EditDropdownListsToolStripMenuItem"
        Me.EditDropdownListsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.EditDropdownListsToolStripMenuItem.Text = "Edit Dropdown Lists..."
        Me.EditDropdownListsToolStripMenuItem.ToolTipText = "Manage manufacturer and model name dropdowns"
        '
        'EditHourToolStripMenuItem
        '
        Me.EditHourToolStripMenuItem.Enabled = False
        Me.EditHourToolStripMenuItem.Name = "EditHourToolStripMenuItem"
        Me.EditHourToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.EditHourToolStripMenuItem.Text = "Edit Hour Meter..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsToolStripMenuItem, Me.ReleaseNotesToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem, Me.MyInformationToolStripMenuItem, Me.ToolStripSeparator11, Me.UnlockSystemToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 24)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpContentsToolStripMenuItem
        '
        Me.HelpContentsToolStripMenuItem.Name = "HelpContentsToolStripMenuItem"
        Me.HelpContentsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.HelpContentsToolStripMenuItem.Text = "&Contents..."
        Me.HelpContentsToolStripMenuItem.ToolTipText = "Access ZalvoNia help information"
        '
        'ReleaseNotesToolStripMenuItem
        '
        Me.ReleaseNotesToolStripMenuItem.Name = "ReleaseNotesToolStripMenuItem"
        Me.ReleaseNotesToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ReleaseNotesToolStripMenuItem.Text = "&Release Notes..."
        Me.ReleaseNotesToolStripMenuItem.ToolTipText = "View notes for latest ZalvoNia release"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(167, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'MyInformationToolStripMenuItem
        '
        Me.MyInformationToolStripMenuItem.Name = "MyInformationToolStripMenuItem"
        Me.MyInformationToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.MyInformationToolStripMenuItem.Text = "My &Information..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(167, 6)
        '
        'UnlockSystemToolStripMenuItem
        '
        Me.UnlockSystemToolStripMenuItem.Name = "UnlockSystemToolStripMenuItem"
        Me.UnlockSystemToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.UnlockSystemToolStripMenuItem.Text = "&Unlock System..."
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshToolStripMenuItem.Enabled = False
        Me.RefreshToolStripMenuItem.Image = My.Resources.Resources.refresh16
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.ShortcutKeyDisplayString = "Refresh (F5)"
        Me.RefreshToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(28, 24)
        Me.RefreshToolStripMenuItem.ToolTipText = "Refresh aircraft list"
        '
        'NetworkConnectionToolStripMenuItem
        '
        Me.NetworkConnectionToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NetworkConnectionToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.NetworkConnectionToolStripMenuItem.Image = My.Resources.Resources.folder_network16
        Me.NetworkConnectionToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 45, 0)
        Me.NetworkConnectionToolStripMenuItem.Name = "NetworkConnectionToolStripMenuItem"
        Me.NetworkConnectionToolStripMenuItem.Size = New System.Drawing.Size(28, 24)
        Me.NetworkConnectionToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.NetworkConnectionToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.NetworkConnectionToolStripMenuItem.ToolTipText = "Click for more info"
        Me.NetworkConnectionToolStripMenuItem.Visible = False
        '
        'LoggedInUserToolStripMenuItem
        '
        Me.LoggedInUserToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LoggedInUserToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LoggedInUserToolStripMenuItem.Margin = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.LoggedInUserToolStripMenuItem.Name = "LoggedInUserToolStripMenuItem"
        Me.LoggedInUserToolStripMenuItem.Size = New System.Drawing.Size(12, 24)
        Me.LoggedInUserToolStripMenuItem.ToolTipText = "Currently logged in user (if applicable)"
        '
        'FleetReporterToolStripMenuItem
        '
        Me.FleetReporterToolStripMenuItem.Image = My.Resources.Resources.FleetReporter
        Me.FleetReporterToolStripMenuItem.Margin = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me.FleetReporterToolStripMenuItem.Name = "FleetReporterToolStripMenuItem"
        Me.FleetReporterToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.FleetReporterToolStripMenuItem.Size = New System.Drawing.Size(28, 24)
        Me.FleetReporterToolStripMenuItem.ToolTipText = "Launch FleetReporter™"
        '
        'AllAircraftListView
        '
        Me.AllAircraftListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AllAircraftListView.AutoScroll = gListviewControl.gListView.eAutoScroll.eSmooth
        Me.AllAircraftListView.ColorRowA = System.Drawing.Color.White
        Me.AllAircraftListView.ColorRowB = System.Drawing.Color.Beige
        Me.AllAircraftListView.ColorRows = True
        Me.AllAircraftListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader8, Me.ColumnHeader4, Me.ColumnHeader7})
        Me.AllAircraftListView.DropBarColor = System.Drawing.Color.Red
        Me.AllAircraftListView.FullRowSelect = True
        Me.AllAircraftListView.gCurrCursor = Nothing
        Me.AllAircraftListView.gCursorVisible = True
        Me.AllAircraftListView.GridLines = True
        Me.AllAircraftListView.HideSelection = False
        Me.AllAircraftListView.Location = New System.Drawing.Point(0, 0)
        Me.AllAircraftListView.MatchFont = True
        Me.AllAircraftListView.MultiSelect = False
        Me.AllAircraftListView.Name = "AllAircraftListView"
        Me.AllAircraftListView.OwnerDraw = True
        Me.AllAircraftListView.Size = New System.Drawing.Size(914, 456)
        Me.AllAircraftListView.TabIndex = 2
        Me.AllAircraftListView.UseCompatibleStateImageBehavior = False
        Me.AllAircraftListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 32
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Reg / Tail #"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Customer"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Airframe Time"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Last Flight"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Notes"
        Me.ColumnHeader7.Width = 371
        '
        'ZalvoNiaMainTabCtl
        '
        Me.ZalvoNiaMainTabCtl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ZalvoNiaMainTabCtl.Controls.Add(Me.AircraftListTabPage)
        Me.ZalvoNiaMainTabCtl.Controls.Add(Me.DetailTabPage)
        Me.ZalvoNiaMainTabCtl.Location = New System.Drawing.Point(5, 34)
        Me.ZalvoNiaMainTabCtl.Name = "ZalvoNiaMainTabCtl"
        Me.ZalvoNiaMainTabCtl.SelectedIndex = 0
        Me.ZalvoNiaMainTabCtl.ShowToolTips = True
        Me.ZalvoNiaMainTabCtl.Size = New System.Drawing.Size(954, 522)
        Me.ZalvoNiaMainTabCtl.TabIndex = 3
        Me.ZalvoNiaMainTabCtl.Tag = "Skin"
        '
        'AircraftListTabPage
        '
        Me.AircraftListTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.AircraftListTabPage.Controls.Add(Me.PanelNoDBSelected)
        Me.AircraftListTabPage.Controls.Add(Me.AircraftSelectToolStrip)
        Me.AircraftListTabPage.Controls.Add(Me.PanelDBOpen)
        Me.AircraftListTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AircraftListTabPage.Name = "AircraftListTabPage"
        Me.AircraftListTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.AircraftListTabPage.Size = New System.Drawing.Size(946, 496)
        Me.AircraftListTabPage.TabIndex = 0
        Me.AircraftListTabPage.Text = "Aircraft"
        Me.AircraftListTabPage.ToolTipText = "Select aircraft to open"
        '
        'PanelNoDBSelected
        '
        Me.PanelNoDBSelected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelNoDBSelected.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelNoDBSelected.BackgroundImage = CType(resources.GetObject("PanelNoDBSelected.BackgroundImage"), System.Drawing.Image)
        Me.PanelNoDBSelected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNoDBSelected.Controls.Add(Me.Label32)
        Me.PanelNoDBSelected.Controls.Add(Me.Label31)
        Me.PanelNoDBSelected.Controls.Add(Me.Label30)
        Me.PanelNoDBSelected.Controls.Add(Me.Label5)
        Me.PanelNoDBSelected.Location = New System.Drawing.Point(6, 31)
        Me.PanelNoDBSelected.Name = "PanelNoDBSelected"
        Me.PanelNoDBSelected.Size = New System.Drawing.Size(932, 462)
        Me.PanelNoDBSelected.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(3, 164)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(924, 24)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "(Outside the U.S. at 555.010.0142)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 135)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(924, 24)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "For questions or technical support contact Dalvotra at 800.555.0199"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 81)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(924, 24)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "To begin, please select 'Open ZalvoNia Database' from the 'File' menu."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(924, 36)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Welcome to ZalvoNia ™"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AircraftSelectToolStrip
        '
        Me.AircraftSelectToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.AircraftSelectToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenAircraftSelectToolStripBtn, Me.NewAircraftSelectToolStripBtn, Me.DeleteAircraftSelectToolStripBtn, Me.LoggedInUserAircraftToolStripLabel})
        Me.AircraftSelectToolStrip.Location = New System.Drawing.Point(3, 3)
        Me.AircraftSelectToolStrip.Name = "AircraftSelectToolStrip"
        Me.AircraftSelectToolStrip.Size = New System.Drawing.Size(940, 25)
        Me.AircraftSelectToolStrip.TabIndex = 3
        Me.AircraftSelectToolStrip.Text = "ToolStrip1"
        '
        'OpenAircraftSelectToolStripBtn
        '
        Me.OpenAircraftSelectToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenAircraftSelectToolStripBtn.Enabled = False
        Me.OpenAircraftSelectToolStripBtn.Image = CType(resources.GetObject("OpenAircraftSelectToolStripBtn.Image"), System.Drawing.Image)
        Me.OpenAircraftSelectToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenAircraftSelectToolStripBtn.Name = "OpenAircraftSelectToolStripBtn"
        Me.OpenAircraftSelectToolStripBtn.Size = New System.Drawing.Size(37, 22)
        Me.OpenAircraftSelectToolStripBtn.Text = "&Open"
        Me.OpenAircraftSelectToolStripBtn.ToolTipText = "Open Details for Selected Aircraft"
        '
        'NewAircraftSelectToolStripBtn
        '
        Me.NewAircraftSelectToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NewAircraftSelectToolStripBtn.Enabled = False
        Me.NewAircraftSelectToolStripBtn.Image = CType(resources.GetObject("NewAircraftSelectToolStripBtn.Image"), System.Drawing.Image)
        Me.NewAircraftSelectToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewAircraftSelectToolStripBtn.Name = "NewAircraftSelectToolStripBtn"
        Me.NewAircraftSelectToolStripBtn.Size = New System.Drawing.Size(71, 22)
        Me.NewAircraftSelectToolStripBtn.Text = "&New Aircraft"
        Me.NewAircraftSelectToolStripBtn.ToolTipText = "Add New Aircraft"
        '
        'DeleteAircraftSelectToolStripBtn
        '
        Me.DeleteAircraftSelectToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeleteAircraftSelectToolStripBtn.Enabled = False
        Me.DeleteAircraftSelectToolStripBtn.Image = CType(resources.GetObject("DeleteAircraftSelectToolStripBtn.Image"), System.Drawing.Image)
        Me.DeleteAircraftSelectToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteAircraftSelectToolStripBtn.Name = "DeleteAircraftSelectToolStripBtn"
        Me.DeleteAircraftSelectToolStripBtn.Size = New System.Drawing.Size(42, 22)
        Me.DeleteAircraftSelectToolStripBtn.Text = "&Delete"
        Me.DeleteAircraftSelectToolStripBtn.ToolTipText = "Delete Selected Aircraft"
        '
        'LoggedInUserAircraftToolStripLabel
        '
        Me.LoggedInUserAircraftToolStripLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LoggedInUserAircraftToolStripLabel.Name = "LoggedInUserAircraftToolStripLabel"
        Me.LoggedInUserAircraftToolStripLabel.Size = New System.Drawing.Size(0, 22)
        Me.LoggedInUserAircraftToolStripLabel.ToolTipText = "Currently logged in user (if applicable)"
        '
        'PanelDBOpen
        '
        Me.PanelDBOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelDBOpen.BackColor = System.Drawing.Color.Transparent
        Me.PanelDBOpen.Controls.Add(Me.AllAircraftListView)
        Me.PanelDBOpen.Location = New System.Drawing.Point(3, 31)
        Me.PanelDBOpen.Name = "PanelDBOpen"
        Me.PanelDBOpen.Size = New System.Drawing.Size(914, 459)
        Me.PanelDBOpen.TabIndex = 5
        '
        'DetailTabPage
        '
        Me.DetailTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailTabPage.Controls.Add(Me.imgLockStatus)
        Me.DetailTabPage.Controls.Add(Me.edLastUpdatedOn)
        Me.DetailTabPage.Controls.Add(Me.DetailPageToolStrip)
        Me.DetailTabPage.Controls.Add(Me.AircraftViewsTabCtl)
        Me.DetailTabPage.Controls.Add(Me.numPropCount)
        Me.DetailTabPage.Controls.Add(Me.numEngineCount)
        Me.DetailTabPage.Controls.Add(Me.dtLastFlight)
        Me.DetailTabPage.Controls.Add(Me.edCreatedBy)
        Me.DetailTabPage.Controls.Add(Me.edNotes)
        Me.DetailTabPage.Controls.Add(Me.edTailNum)
        Me.DetailTabPage.Controls.Add(Me.Label7)
        Me.DetailTabPage.Controls.Add(Me.Label6)
        Me.DetailTabPage.Controls.Add(Me.labelNotes)
        Me.DetailTabPage.Controls.Add(Me.Label4)
        Me.DetailTabPage.Controls.Add(Me.Label3)
        Me.DetailTabPage.Controls.Add(Me.Label2)
        Me.DetailTabPage.Controls.Add(Me.Label1)
        Me.DetailTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailTabPage.Name = "DetailTabPage"
        Me.DetailTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailTabPage.Size = New System.Drawing.Size(946, 496)
        Me.DetailTabPage.TabIndex = 1
        Me.DetailTabPage.Text = "Detail"
        '
        'imgLockStatus
        '
        Me.imgLockStatus.Location = New System.Drawing.Point(10, 32)
        Me.imgLockStatus.Name = "imgLockStatus"
        Me.imgLockStatus.Size = New System.Drawing.Size(79, 50)
        Me.imgLockStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgLockStatus.TabIndex = 17
        Me.imgLockStatus.TabStop = False
        '
        'edLastUpdatedOn
        '
        Me.edLastUpdatedOn.BackColor = System.Drawing.Color.LightGray
        Me.edLastUpdatedOn.Location = New System.Drawing.Point(517, 38)
        Me.edLastUpdatedOn.Name = "edLastUpdatedOn"
        Me.edLastUpdatedOn.ReadOnly = True
        Me.edLastUpdatedOn.Size = New System.Drawing.Size(73, 20)
        Me.edLastUpdatedOn.TabIndex = 16
        Me.edLastUpdatedOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DetailPageToolStrip
        '
        Me.DetailPageToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.DetailPageToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAircraftDetailToolStripBtn, Me.SaveCloseAircraftDetailToolStripBtn, Me.ReportBuilderAircraftDetailToolStripBtn})
        Me.DetailPageToolStrip.Location = New System.Drawing.Point(3, 3)
        Me.DetailPageToolStrip.Name = "DetailPageToolStrip"
        Me.DetailPageToolStrip.Size = New System.Drawing.Size(940, 25)
        Me.DetailPageToolStrip.TabIndex = 15
        '
        'SaveAircraftDetailToolStripBtn
        '
        Me.SaveAircraftDetailToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveAircraftDetailToolStripBtn.Image = CType(resources.GetObject("SaveAircraftDetailToolStripBtn.Image"), System.Drawing.Image)
        Me.SaveAircraftDetailToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAircraftDetailToolStripBtn.Name = "SaveAircraftDetailToolStripBtn"
        Me.SaveAircraftDetailToolStripBtn.Size = New System.Drawing.Size(35, 22)
        Me.SaveAircraftDetailToolStripBtn.Text = "&Save"
        Me.SaveAircraftDetailToolStripBtn.ToolTipText = "Save Changes"
        '
        'SaveCloseAircraftDetailToolStripBtn
        '
        Me.SaveCloseAircraftDetailToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveCloseAircraftDetailToolStripBtn.Image = CType(resources.GetObject("SaveCloseAircraftDetailToolStripBtn.Image"), System.Drawing.Image)
        Me.SaveCloseAircraftDetailToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveCloseAircraftDetailToolStripBtn.Name = "SaveCloseAircraftDetailToolStripBtn"
        Me.SaveCloseAircraftDetailToolStripBtn.Size = New System.Drawing.Size(75, 22)
        Me.SaveCloseAircraftDetailToolStripBtn.Text = "Save + C&lose"
        Me.SaveCloseAircraftDetailToolStripBtn.ToolTipText = "Save Change and Return to Aircraft Page"
        '
        'ReportBuilderAircraftDetailToolStripBtn
        '
        Me.ReportBuilderAircraftDetailToolStripBtn.Image = My.Resources.Resources.printer_16x16
        Me.ReportBuilderAircraftDetailToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReportBuilderAircraftDetailToolStripBtn.Name = "ReportBuilderAircraftDetailToolStripBtn"
        Me.ReportBuilderAircraftDetailToolStripBtn.Size = New System.Drawing.Size(95, 22)
        Me.ReportBuilderAircraftDetailToolStripBtn.Text = "&Report Builder"
        Me.ReportBuilderAircraftDetailToolStripBtn.ToolTipText = "Generate Report for this Aircraft"
        '
        'AircraftViewsTabCtl
        '
        Me.AircraftViewsTabCtl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AircraftViewsTabCtl.Controls.Add(Me.TabViewAircraftViewTabPage)
        Me.AircraftViewsTabCtl.Controls.Add(Me.DueListAircraftViewTabPage)
        Me.AircraftViewsTabCtl.Controls.Add(Me.CustomerAircraftViewTabPage)
        Me.AircraftViewsTabCtl.Location = New System.Drawing.Point(6, 91)
        Me.AircraftViewsTabCtl.Name = "AircraftViewsTabCtl"
        Me.AircraftViewsTabCtl.SelectedIndex = 0
        Me.AircraftViewsTabCtl.Size = New System.Drawing.Size(891, 399)
        Me.AircraftViewsTabCtl.TabIndex = 14
        '
        'TabViewAircraftViewTabPage
        '
        Me.TabViewAircraftViewTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.TabViewAircraftViewTabPage.Controls.Add(Me.TabControl2)
        Me.TabViewAircraftViewTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TabViewAircraftViewTabPage.Name = "TabViewAircraftViewTabPage"
        Me.TabViewAircraftViewTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.TabViewAircraftViewTabPage.Size = New System.Drawing.Size(883, 373)
        Me.TabViewAircraftViewTabPage.TabIndex = 0
        Me.TabViewAircraftViewTabPage.Text = "Main Screen"
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.DetailAirframeTabPage)
        Me.TabControl2.Controls.Add(Me.DetailEng1TabPage)
        Me.TabControl2.Controls.Add(Me.DetailEng2TabPage)
        Me.TabControl2.Controls.Add(Me.DetailEng3TabPage)
        Me.TabControl2.Controls.Add(Me.DetailEng4TabPage)
        Me.TabControl2.Controls.Add(Me.DetailProp1TabPage)
        Me.TabControl2.Controls.Add(Me.DetailProp2TabPage)
        Me.TabControl2.Controls.Add(Me.DetailProp3TabPage)
        Me.TabControl2.Controls.Add(Me.DetailProp4TabPage)
        Me.TabControl2.Controls.Add(Me.DetailAPUTabPage)
        Me.TabControl2.Location = New System.Drawing.Point(7, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(873, 361)
        Me.TabControl2.TabIndex = 14
        '
        'DetailAirframeTabPage
        '
        Me.DetailAirframeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DetailAirframeTabPage.Controls.Add(Me.Label52)
        Me.DetailAirframeTabPage.Controls.Add(Me.DataGridView1)
        Me.DetailAirframeTabPage.Controls.Add(Me.GroupBox30)
        Me.DetailAirframeTabPage.Controls.Add(Me.AirframeGroupBox2)
        Me.DetailAirframeTabPage.Controls.Add(Me.btnAirframeDeleteItem)
        Me.DetailAirframeTabPage.Controls.Add(Me.btnAirframeWeightAndBalance)
        Me.DetailAirframeTabPage.Controls.Add(Me.GroupBox29)
        Me.DetailAirframeTabPage.Controls.Add(Me.GroupBox28)
        Me.DetailAirframeTabPage.Controls.Add(Me.btnAirframeEditItem)
        Me.DetailAirframeTabPage.Controls.Add(Me.btnAirframeAddItem)
        Me.DetailAirframeTabPage.Controls.Add(Me.AirframeDetailListView)
        Me.DetailAirframeTabPage.Controls.Add(Me.edAirframeHourMeter)
        Me.DetailAirframeTabPage.Controls.Add(Me.edAirframeSerialNum)
        Me.DetailAirframeTabPage.Controls.Add(Me.Label28)
        Me.DetailAirframeTabPage.Controls.Add(Me.Label26)
        Me.DetailAirframeTabPage.Controls.Add(Me.AirframeGroupBox3)
        Me.DetailAirframeTabPage.Controls.Add(Me.AirframeGroupBox1)
        Me.DetailAirframeTabPage.Controls.Add(Me.imgAirframe)
        Me.DetailAirframeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetailAirframeTabPage.Name = "DetailAirframeTabPage"
        Me.DetailAirframeTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailAirframeTabPage.Size = New System.Drawing.Size(865, 335)
        Me.DetailAirframeTabPage.TabIndex = 0
        Me.DetailAirframeTabPage.Text = "Airframe"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(653, 54)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(92, 13)
        Me.Label52.TabIndex = 34
        Me.Label52.Text = "Weight && Balance"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column9, Me.Column10, Me.Column11, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.Location = New System.Drawing.Point(96, 144)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(65, 26)
        Me.DataGridView1.TabIndex = 33
        Me.DataGridView1.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "H"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.ToolTipText = "User High-Lighted Item"
        Me.Column1.Width = 22
        '
        'Column2
        '
        Me.Column2.HeaderText = "O"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.ToolTipText = "On Condition Item"
        Me.Column2.Width = 22
        '
        'Column3
        '
        Me.Column3.HeaderText = "F"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.ToolTipText = "Flight Status Item"
        Me.Column3.Width = 22
        '
        'Column4
        '
        Me.Column4.HeaderText = "#"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 35
        '
        'Column9
        '
        Me.Column9.HeaderText = "Item"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 190
        '
        'Column10
        '
        Me.Column10.HeaderText = "Type"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 50
        '
        'Column11
        '
        Me.Column11.HeaderText = "ATA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "Location"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "Assy P/N"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 75
        '
        'Column7
        '
        Me.Column7.HeaderText = "Serial #"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 75
        '
        'Column8
        '
        Me.Column8.HeaderText = "Notes"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 220
        '
        'GroupBox30
        '
        Me.GroupBox30.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox30.Controls.Add(Me.PictureBox40)
        Me.GroupBox30.Controls.Add(Me.PictureBox2)
        Me.GroupBox30.Controls.Add(Me.PictureBox1)
        Me.GroupBox30.Location = New System.Drawing.Point(397, 166)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(68, 40)
        Me.GroupBox30.TabIndex = 32
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Legend"
        '
        'PictureBox40
        '
        Me.PictureBox40.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox40.Image = CType(resources.GetObject("PictureBox40.Image"), System.Drawing.Image)
        Me.PictureBox40.Location = New System.Drawing.Point(47, 18)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox40.TabIndex = 4
        Me.PictureBox40.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox40, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox40, "This On-Condition item should be attended to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when its condition indicates action is needed.")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(26, 18)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox2, "Flight Status item which will appear on the Flight Status report.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox2, "Flight Status item which will appear on the Flight Status report.")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        Me.DetailPageToolTip.SetToolTip(Me.PictureBox1, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
        Me.AirframeToolTip.SetToolTip(Me.PictureBox1, "This item has been high-lighted by the user on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Add or Edit Item screen to draw attention to it.")
        '
        'AirframeGroupBox2
        '
        Me.AirframeGroupBox2.Controls.Add(Me.btnAirframeAddHours)
        Me.AirframeGroupBox2.Controls.Add(Me.edAirframeTotalHours)
        Me.AirframeGroupBox2.Controls.Add(Me.edAirframeAvgHoursDay)
        Me.AirframeGroupBox2.Controls.Add(Me.Label23)
        Me.AirframeGroupBox2.Controls.Add(Me.Label22)
        Me.AirframeGroupBox2.Location = New System.Drawing.Point(182, 77)
        Me.AirframeGroupBox2.Name = "AirframeGroupBox2"
        Me.AirframeGroupBox2.Size = New System.Drawing.Size(168, 67)
        Me.AirframeGroupBox2.TabIndex = 15
        Me.AirframeGroupBox2.TabStop = False
        '
        'btnAirframeAddHours
        '
        Me.btnAirframeAddHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAirframeAddHours.Location = New System.Drawing.Point(119, 16)
        Me.btnAirframeAddHours.Name = "btnAirframeAddHours"
        Me.btnAirframeAddHours.Size = New System.Drawing.Size(44, 40)
        Me.btnAirframeAddHours.TabIndex = 26
        Me.btnAirframeAddHours.Text = "Add Hours"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeAddHours, "Add Hours")
        Me.btnAirframeAddHours.UseVisualStyleBackColor = True
        '
        'edAirframeTotalHours
        '
        Me.edAirframeTotalHours.BackColor = System.Drawing.SystemColors.Control
        Me.edAirframeTotalHours.Location = New System.Drawing.Point(63, 39)
        Me.edAirframeTotalHours.Name = "edAirframeTotalHours"
        Me.edAirframeTotalHours.ReadOnly = True
        Me.edAirframeTotalHours.Size = New System.Drawing.Size(55, 20)
        Me.edAirframeTotalHours.TabIndex = 3
        Me.edAirframeTotalHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edAirframeAvgHoursDay
        '
        Me.edAirframeAvgHoursDay.BackColor = System.Drawing.Color.White
        Me.edAirframeAvgHoursDay.Location = New System.Drawing.Point(63, 16)
        Me.edAirframeAvgHoursDay.MaxLength = 6
        Me.edAirframeAvgHoursDay.Name = "edAirframeAvgHoursDay"
        Me.edAirframeAvgHoursDay.Size = New System.Drawing.Size(55, 20)
        Me.edAirframeAvgHoursDay.TabIndex = 2
        Me.edAirframeAvgHoursDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 42)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Total Hours"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 32)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Avg Hours/Day"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAirframeDeleteItem
        '
        Me.btnAirframeDeleteItem.BackColor = System.Drawing.Color.Transparent
        Me.btnAirframeDeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAirframeDeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnAirframeDeleteItem.Location = New System.Drawing.Point(267, 181)
        Me.btnAirframeDeleteItem.Name = "btnAirframeDeleteItem"
        Me.btnAirframeDeleteItem.Size = New System.Drawing.Size(124, 23)
        Me.btnAirframeDeleteItem.TabIndex = 31
        Me.btnAirframeDeleteItem.Text = "Delete Selected Item"
        Me.btnAirframeDeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnAirframeDeleteItem.UseVisualStyleBackColor = False
        '
        'btnAirframeWeightAndBalance
        '
        Me.btnAirframeWeightAndBalance.BackColor = System.Drawing.Color.Transparent
        Me.btnAirframeWeightAndBalance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAirframeWeightAndBalance.ForeColor = System.Drawing.Color.Black
        Me.btnAirframeWeightAndBalance.Image = CType(resources.GetObject("btnAirframeWeightAndBalance.Image"), System.Drawing.Image)
        Me.btnAirframeWeightAndBalance.Location = New System.Drawing.Point(671, 10)
        Me.btnAirframeWeightAndBalance.Name = "btnAirframeWeightAndBalance"
        Me.btnAirframeWeightAndBalance.Size = New System.Drawing.Size(47, 42)
        Me.btnAirframeWeightAndBalance.TabIndex = 30
        Me.btnAirframeWeightAndBalance.Text = "W && B"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeWeightAndBalance, "Edit weight and balance info (for Flight Status report)")
        Me.btnAirframeWeightAndBalance.UseVisualStyleBackColor = False
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.btnAirframeAddRIN)
        Me.GroupBox29.Controls.Add(Me.edAirframeTotalRIN)
        Me.GroupBox29.Controls.Add(Me.edAirframeAvgRINDay)
        Me.GroupBox29.Controls.Add(Me.Label34)
        Me.GroupBox29.Controls.Add(Me.Label43)
        Me.GroupBox29.Location = New System.Drawing.Point(525, 77)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(159, 67)
        Me.GroupBox29.TabIndex = 29
        Me.GroupBox29.TabStop = False
        '
        'btnAirframeAddRIN
        '
        Me.btnAirframeAddRIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAirframeAddRIN.Location = New System.Drawing.Point(115, 14)
        Me.btnAirframeAddRIN.Name = "btnAirframeAddRIN"
        Me.btnAirframeAddRIN.Size = New System.Drawing.Size(40, 40)
        Me.btnAirframeAddRIN.TabIndex = 27
        Me.btnAirframeAddRIN.Text = "Add RIN"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeAddRIN, "Add RIN")
        Me.btnAirframeAddRIN.UseVisualStyleBackColor = True
        '
        'edAirframeTotalRIN
        '
        Me.edAirframeTotalRIN.BackColor = System.Drawing.SystemColors.Control
        Me.edAirframeTotalRIN.Location = New System.Drawing.Point(56, 38)
        Me.edAirframeTotalRIN.Name = "edAirframeTotalRIN"
        Me.edAirframeTotalRIN.ReadOnly = True
        Me.edAirframeTotalRIN.Size = New System.Drawing.Size(55, 20)
        Me.edAirframeTotalRIN.TabIndex = 3
        Me.edAirframeTotalRIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AirframeToolTip.SetToolTip(Me.edAirframeTotalRIN, "Total aircraft RIN")
        '
        'edAirframeAvgRINDay
        '
        Me.edAirframeAvgRINDay.BackColor = System.Drawing.Color.White
        Me.edAirframeAvgRINDay.Location = New System.Drawing.Point(56, 15)
        Me.edAirframeAvgRINDay.MaxLength = 5
        Me.edAirframeAvgRINDay.Name = "edAirframeAvgRINDay"
        Me.edAirframeAvgRINDay.Size = New System.Drawing.Size(55, 20)
        Me.edAirframeAvgRINDay.TabIndex = 2
        Me.edAirframeAvgRINDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AirframeToolTip.SetToolTip(Me.edAirframeAvgRINDay, "Average RIN per day")
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(1, 41)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 13)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Total RIN"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(6, 10)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 26)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Avg RIN/Day"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.edAirframeTotalLandings)
        Me.GroupBox28.Controls.Add(Me.edAirframeAvgLandingsDay)
        Me.GroupBox28.Controls.Add(Me.btnAirframeAddLandings)
        Me.GroupBox28.Controls.Add(Me.Label27)
        Me.GroupBox28.Controls.Add(Me.Label114)
        Me.GroupBox28.Location = New System.Drawing.Point(686, 77)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(159, 67)
        Me.GroupBox28.TabIndex = 28
        Me.GroupBox28.TabStop = False
        '
        'edAirframeTotalLandings
        '
        Me.edAirframeTotalLandings.BackColor = System.Drawing.SystemColors.Control
        Me.edAirframeTotalLandings.Location = New System.Drawing.Point(64, 38)
        Me.edAirframeTotalLandings.Name = "edAirframeTotalLandings"
        Me.edAirframeTotalLandings.ReadOnly = True
        Me.edAirframeTotalLandings.Size = New System.Drawing.Size(45, 20)
        Me.edAirframeTotalLandings.TabIndex = 3
        Me.edAirframeTotalLandings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AirframeToolTip.SetToolTip(Me.edAirframeTotalLandings, "Total aircraft landings")
        '
        'edAirframeAvgLandingsDay
        '
        Me.edAirframeAvgLandingsDay.BackColor = System.Drawing.Color.White
        Me.edAirframeAvgLandingsDay.Location = New System.Drawing.Point(64, 15)
        Me.edAirframeAvgLandingsDay.MaxLength = 5
        Me.edAirframeAvgLandingsDay.Name = "edAirframeAvgLandingsDay"
        Me.edAirframeAvgLandingsDay.Size = New System.Drawing.Size(45, 20)
        Me.edAirframeAvgLandingsDay.TabIndex = 2
        Me.edAirframeAvgLandingsDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AirframeToolTip.SetToolTip(Me.edAirframeAvgLandingsDay, "Average landings per day")
        '
        'btnAirframeAddLandings
        '
        Me.btnAirframeAddLandings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAirframeAddLandings.Location = New System.Drawing.Point(112, 15)
        Me.btnAirframeAddLandings.Name = "btnAirframeAddLandings"
        Me.btnAirframeAddLandings.Size = New System.Drawing.Size(40, 40)
        Me.btnAirframeAddLandings.TabIndex = 27
        Me.btnAirframeAddLandings.Text = "Add Ldgs"
        Me.AirframeToolTip.SetToolTip(Me.btnAirframeAddLandings, "Add Landings")
        Me.btnAirframeAddLandings.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(1, 41)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Total Lndgs."
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(1, 10)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(66, 26)
        Me.Label114.TabIndex = 0
        Me.Label114.Text = "Avg Lndgs./Day"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAirframeEditItem
        '
        Me.btnAirframeEditItem.BackColor = System.Drawing.Color.Transparent
        Me.btnAirframeEditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAirframeEditItem.Enabled = False
        Me.btnAirframeEditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.btnAirframeEditItem.Location = New System.Drawing.Point(137, 181)
        Me.btnAirframeEditItem.Name = "btnAirframeEditItem"
        Me.btnAirframeEditItem.Size = New System.Drawing.Size(124, 23)
        Me.btnAirframeEditItem.TabIndex = 26
        Me.btnAirframeEditItem.Text = "Edit Selected Item"
        Me.btnAirframeEditItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
    End Sub

End Class
