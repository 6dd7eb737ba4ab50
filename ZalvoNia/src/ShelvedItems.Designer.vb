<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShelvedItems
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
        Me.ShelvedItemsTabCtl = New System.Windows.Forms.TabControl
        Me.ShelvedAirframePage = New System.Windows.Forms.TabPage
        Me.ShelvedAirframeListView = New System.Windows.Forms.ListView
        Me.ColumnHeader0 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ShelvedEnginePage = New System.Windows.Forms.TabPage
        Me.ShelvedEngineListView = New System.Windows.Forms.ListView
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ShelvedPropPage = New System.Windows.Forms.TabPage
        Me.ShelvedPropListView = New System.Windows.Forms.ListView
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ShelvedAPUPage = New System.Windows.Forms.TabPage
        Me.ShelvedAPUListView = New System.Windows.Forms.ListView
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.radioAPURestore = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.radioProp4Restore = New System.Windows.Forms.RadioButton
        Me.radioProp3Restore = New System.Windows.Forms.RadioButton
        Me.radioProp2Restore = New System.Windows.Forms.RadioButton
        Me.radioProp1Restore = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.radioAirframeRestore = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.radioEng4Restore = New System.Windows.Forms.RadioButton
        Me.radioEng3Restore = New System.Windows.Forms.RadioButton
        Me.radioEng2Restore = New System.Windows.Forms.RadioButton
        Me.radioEng1Restore = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.checkLeaveCopyOnShelf = New System.Windows.Forms.CheckBox
        Me.ShelvedItemsTabCtl.SuspendLayout()
        Me.ShelvedAirframePage.SuspendLayout()
        Me.ShelvedEnginePage.SuspendLayout()
        Me.ShelvedPropPage.SuspendLayout()
        Me.ShelvedAPUPage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShelvedItemsTabCtl
        '
        Me.ShelvedItemsTabCtl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShelvedItemsTabCtl.Controls.Add(Me.ShelvedAirframePage)
        Me.ShelvedItemsTabCtl.Controls.Add(Me.ShelvedEnginePage)
        Me.ShelvedItemsTabCtl.Controls.Add(Me.ShelvedPropPage)
        Me.ShelvedItemsTabCtl.Controls.Add(Me.ShelvedAPUPage)
        Me.ShelvedItemsTabCtl.Location = New System.Drawing.Point(8, 6)
        Me.ShelvedItemsTabCtl.Name = "ShelvedItemsTabCtl"
        Me.ShelvedItemsTabCtl.SelectedIndex = 0
        Me.ShelvedItemsTabCtl.Size = New System.Drawing.Size(670, 207)
        Me.ShelvedItemsTabCtl.TabIndex = 0
        '
        'ShelvedAirframePage
        '
        Me.ShelvedAirframePage.BackColor = System.Drawing.SystemColors.Control
        Me.ShelvedAirframePage.Controls.Add(Me.ShelvedAirframeListView)
        Me.ShelvedAirframePage.Location = New System.Drawing.Point(4, 22)
        Me.ShelvedAirframePage.Name = "ShelvedAirframePage"
        Me.ShelvedAirframePage.Padding = New System.Windows.Forms.Padding(3)
        Me.ShelvedAirframePage.Size = New System.Drawing.Size(662, 181)
        Me.ShelvedAirframePage.TabIndex = 0
        Me.ShelvedAirframePage.Text = "Airframe Items"
        '
        'ShelvedAirframeListView
        '
        Me.ShelvedAirframeListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShelvedAirframeListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader0, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ShelvedAirframeListView.FullRowSelect = True
        Me.ShelvedAirframeListView.GridLines = True
        Me.ShelvedAirframeListView.HideSelection = False
        Me.ShelvedAirframeListView.Location = New System.Drawing.Point(7, 6)
        Me.ShelvedAirframeListView.Name = "ShelvedAirframeListView"
        Me.ShelvedAirframeListView.Size = New System.Drawing.Size(649, 168)
        Me.ShelvedAirframeListView.TabIndex = 0
        Me.ShelvedAirframeListView.UseCompatibleStateImageBehavior = False
        Me.ShelvedAirframeListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader0
        '
        Me.ColumnHeader0.Text = "#"
        Me.ColumnHeader0.Width = 30
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Item"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        Me.ColumnHeader2.Width = 75
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ATA"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Location"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Assy P/N"
        Me.ColumnHeader5.Width = 75
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Serial #"
        Me.ColumnHeader6.Width = 75
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Notes"
        Me.ColumnHeader7.Width = 100
        '
        'ShelvedEnginePage
        '
        Me.ShelvedEnginePage.BackColor = System.Drawing.SystemColors.Control
        Me.ShelvedEnginePage.Controls.Add(Me.ShelvedEngineListView)
        Me.ShelvedEnginePage.Location = New System.Drawing.Point(4, 22)
        Me.ShelvedEnginePage.Name = "ShelvedEnginePage"
        Me.ShelvedEnginePage.Padding = New System.Windows.Forms.Padding(3)
        Me.ShelvedEnginePage.Size = New System.Drawing.Size(640, 181)
        Me.ShelvedEnginePage.TabIndex = 1
        Me.ShelvedEnginePage.Text = "Engine Items"
        '
        'ShelvedEngineListView
        '
        Me.ShelvedEngineListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShelvedEngineListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader29, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.ShelvedEngineListView.FullRowSelect = True
        Me.ShelvedEngineListView.GridLines = True
        Me.ShelvedEngineListView.HideSelection = False
        Me.ShelvedEngineListView.Location = New System.Drawing.Point(7, 6)
        Me.ShelvedEngineListView.Name = "ShelvedEngineListView"
        Me.ShelvedEngineListView.Size = New System.Drawing.Size(627, 168)
        Me.ShelvedEngineListView.TabIndex = 1
        Me.ShelvedEngineListView.UseCompatibleStateImageBehavior = False
        Me.ShelvedEngineListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "#"
        Me.ColumnHeader29.Width = 30
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Item"
        Me.ColumnHeader8.Width = 120
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Type"
        Me.ColumnHeader9.Width = 75
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ATA"
        Me.ColumnHeader10.Width = 70
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Location"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Assy P/N"
        Me.ColumnHeader12.Width = 75
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Serial #"
        Me.ColumnHeader13.Width = 75
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Notes"
        Me.ColumnHeader14.Width = 100
        '
        'ShelvedPropPage
        '
        Me.ShelvedPropPage.BackColor = System.Drawing.SystemColors.Control
        Me.ShelvedPropPage.Controls.Add(Me.ShelvedPropListView)
        Me.ShelvedPropPage.Location = New System.Drawing.Point(4, 22)
        Me.ShelvedPropPage.Name = "ShelvedPropPage"
        Me.ShelvedPropPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ShelvedPropPage.Size = New System.Drawing.Size(640, 181)
        Me.ShelvedPropPage.TabIndex = 2
        Me.ShelvedPropPage.Text = "Prop Items"
        '
        'ShelvedPropListView
        '
        Me.ShelvedPropListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShelvedPropListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader30, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.ShelvedPropListView.FullRowSelect = True
        Me.ShelvedPropListView.GridLines = True
        Me.ShelvedPropListView.HideSelection = False
        Me.ShelvedPropListView.Location = New System.Drawing.Point(7, 6)
        Me.ShelvedPropListView.Name = "ShelvedPropListView"
        Me.ShelvedPropListView.Size = New System.Drawing.Size(627, 168)
        Me.ShelvedPropListView.TabIndex = 1
        Me.ShelvedPropListView.UseCompatibleStateImageBehavior = False
        Me.ShelvedPropListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "#"
        Me.ColumnHeader30.Width = 30
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Item"
        Me.ColumnHeader15.Width = 120
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Type"
        Me.ColumnHeader16.Width = 75
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "ATA"
        Me.ColumnHeader17.Width = 70
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Location"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Assy P/N"
        Me.ColumnHeader19.Width = 75
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Serial #"
        Me.ColumnHeader20.Width = 75
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Notes"
        Me.ColumnHeader21.Width = 100
        '
        'ShelvedAPUPage
        '
        Me.ShelvedAPUPage.BackColor = System.Drawing.SystemColors.Control
        Me.ShelvedAPUPage.Controls.Add(Me.ShelvedAPUListView)
        Me.ShelvedAPUPage.Location = New System.Drawing.Point(4, 22)
        Me.ShelvedAPUPage.Name = "ShelvedAPUPage"
        Me.ShelvedAPUPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ShelvedAPUPage.Size = New System.Drawing.Size(640, 181)
        Me.ShelvedAPUPage.TabIndex = 3
        Me.ShelvedAPUPage.Text = "APU Items"
        '
        'ShelvedAPUListView
        '
        Me.ShelvedAPUListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShelvedAPUListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader31, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28})
        Me.ShelvedAPUListView.FullRowSelect = True
        Me.ShelvedAPUListView.GridLines = True
        Me.ShelvedAPUListView.HideSelection = False
        Me.ShelvedAPUListView.Location = New System.Drawing.Point(7, 6)
        Me.ShelvedAPUListView.Name = "ShelvedAPUListView"
        Me.ShelvedAPUListView.Size = New System.Drawing.Size(627, 168)
        Me.ShelvedAPUListView.TabIndex = 1
        Me.ShelvedAPUListView.UseCompatibleStateImageBehavior = False
        Me.ShelvedAPUListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "#"
        Me.ColumnHeader31.Width = 30
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Item"
        Me.ColumnHeader22.Width = 120
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Type"
        Me.ColumnHeader23.Width = 75
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "ATA"
        Me.ColumnHeader24.Width = 70
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Location"
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Assy P/N"
        Me.ColumnHeader26.Width = 75
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Serial #"
        Me.ColumnHeader27.Width = 75
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Notes"
        Me.ColumnHeader28.Width = 100
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.checkLeaveCopyOnShelf)
        Me.GroupBox1.Controls.Add(Me.btnRestore)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 220)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(670, 131)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Postion to Restore Item To"
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(567, 20)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(75, 59)
        Me.btnRestore.TabIndex = 3
        Me.btnRestore.Text = "&Restore"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.radioAPURestore)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(464, 31)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(97, 88)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'radioAPURestore
        '
        Me.radioAPURestore.AutoSize = True
        Me.radioAPURestore.Location = New System.Drawing.Point(5, 34)
        Me.radioAPURestore.Name = "radioAPURestore"
        Me.radioAPURestore.Size = New System.Drawing.Size(47, 17)
        Me.radioAPURestore.TabIndex = 0
        Me.radioAPURestore.TabStop = True
        Me.radioAPURestore.Text = "APU"
        Me.radioAPURestore.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radioProp4Restore)
        Me.GroupBox4.Controls.Add(Me.radioProp3Restore)
        Me.GroupBox4.Controls.Add(Me.radioProp2Restore)
        Me.GroupBox4.Controls.Add(Me.radioProp1Restore)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(295, 31)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(163, 88)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Select Propeller"
        '
        'radioProp4Restore
        '
        Me.radioProp4Restore.AutoSize = True
        Me.radioProp4Restore.Location = New System.Drawing.Point(86, 52)
        Me.radioProp4Restore.Name = "radioProp4Restore"
        Me.radioProp4Restore.Size = New System.Drawing.Size(56, 17)
        Me.radioProp4Restore.TabIndex = 3
        Me.radioProp4Restore.TabStop = True
        Me.radioProp4Restore.Text = "Prop 4"
        Me.radioProp4Restore.UseVisualStyleBackColor = True
        '
        'radioProp3Restore
        '
        Me.radioProp3Restore.AutoSize = True
        Me.radioProp3Restore.Location = New System.Drawing.Point(86, 29)
        Me.radioProp3Restore.Name = "radioProp3Restore"
        Me.radioProp3Restore.Size = New System.Drawing.Size(56, 17)
        Me.radioProp3Restore.TabIndex = 2
        Me.radioProp3Restore.TabStop = True
        Me.radioProp3Restore.Text = "Prop 3"
        Me.radioProp3Restore.UseVisualStyleBackColor = True
        '
        'radioProp2Restore
        '
        Me.radioProp2Restore.AutoSize = True
        Me.radioProp2Restore.Location = New System.Drawing.Point(3, 52)
        Me.radioProp2Restore.Name = "radioProp2Restore"
        Me.radioProp2Restore.Size = New System.Drawing.Size(56, 17)
        Me.radioProp2Restore.TabIndex = 1
        Me.radioProp2Restore.TabStop = True
        Me.radioProp2Restore.Text = "Prop 2"
        Me.radioProp2Restore.UseVisualStyleBackColor = True
        '
        'radioProp1Restore
        '
        Me.radioProp1Restore.AutoSize = True
        Me.radioProp1Restore.Location = New System.Drawing.Point(3, 29)
        Me.radioProp1Restore.Name = "radioProp1Restore"
        Me.radioProp1Restore.Size = New System.Drawing.Size(56, 17)
        Me.radioProp1Restore.TabIndex = 0
        Me.radioProp1Restore.TabStop = True
        Me.radioProp1Restore.Text = "Prop 1"
        Me.radioProp1Restore.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.radioAirframeRestore)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(11, 31)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 88)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'radioAirframeRestore
        '
        Me.radioAirframeRestore.AutoSize = True
        Me.radioAirframeRestore.Location = New System.Drawing.Point(6, 34)
        Me.radioAirframeRestore.Name = "radioAirframeRestore"
        Me.radioAirframeRestore.Size = New System.Drawing.Size(63, 17)
        Me.radioAirframeRestore.TabIndex = 0
        Me.radioAirframeRestore.TabStop = True
        Me.radioAirframeRestore.Text = "Airframe"
        Me.radioAirframeRestore.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radioEng4Restore)
        Me.GroupBox2.Controls.Add(Me.radioEng3Restore)
        Me.GroupBox2.Controls.Add(Me.radioEng2Restore)
        Me.GroupBox2.Controls.Add(Me.radioEng1Restore)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(112, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 88)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Engine"
        '
        'radioEng4Restore
        '
        Me.radioEng4Restore.AutoSize = True
        Me.radioEng4Restore.Location = New System.Drawing.Point(94, 52)
        Me.radioEng4Restore.Name = "radioEng4Restore"
        Me.radioEng4Restore.Size = New System.Drawing.Size(67, 17)
        Me.radioEng4Restore.TabIndex = 3
        Me.radioEng4Restore.TabStop = True
        Me.radioEng4Restore.Text = "Engine 4"
        Me.radioEng4Restore.UseVisualStyleBackColor = True
        '
        'radioEng3Restore
        '
        Me.radioEng3Restore.AutoSize = True
        Me.radioEng3Restore.Location = New System.Drawing.Point(94, 29)
        Me.radioEng3Restore.Name = "radioEng3Restore"
        Me.radioEng3Restore.Size = New System.Drawing.Size(67, 17)
        Me.radioEng3Restore.TabIndex = 2
        Me.radioEng3Restore.TabStop = True
        Me.radioEng3Restore.Text = "Engine 3"
        Me.radioEng3Restore.UseVisualStyleBackColor = True
        '
        'radioEng2Restore
        '
        Me.radioEng2Restore.AutoSize = True
        Me.radioEng2Restore.Location = New System.Drawing.Point(5, 52)
        Me.radioEng2Restore.Name = "radioEng2Restore"
        Me.radioEng2Restore.Size = New System.Drawing.Size(67, 17)
        Me.radioEng2Restore.TabIndex = 1
        Me.radioEng2Restore.TabStop = True
        Me.radioEng2Restore.Text = "Engine 2"
        Me.radioEng2Restore.UseVisualStyleBackColor = True
        '
        'radioEng1Restore
        '
        Me.radioEng1Restore.AutoSize = True
        Me.radioEng1Restore.Location = New System.Drawing.Point(5, 29)
        Me.radioEng1Restore.Name = "radioEng1Restore"
        Me.radioEng1Restore.Size = New System.Drawing.Size(67, 17)
        Me.radioEng1Restore.TabIndex = 0
        Me.radioEng1Restore.TabStop = True
        Me.radioEng1Restore.Text = "Engine 1"
        Me.radioEng1Restore.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(575, 357)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'checkLeaveCopyOnShelf
        '
        Me.checkLeaveCopyOnShelf.AutoSize = True
        Me.checkLeaveCopyOnShelf.Location = New System.Drawing.Point(564, 85)
        Me.checkLeaveCopyOnShelf.Name = "checkLeaveCopyOnShelf"
        Me.checkLeaveCopyOnShelf.Size = New System.Drawing.Size(102, 30)
        Me.checkLeaveCopyOnShelf.TabIndex = 4
        Me.checkLeaveCopyOnShelf.Text = "Leave item" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "copy on shelf"
        Me.checkLeaveCopyOnShelf.UseVisualStyleBackColor = True
        '
        'ShelvedItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 387)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ShelvedItemsTabCtl)
        Me.MaximizeBox = False
        Me.Name = "ShelvedItems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shelved Items"
        Me.ShelvedItemsTabCtl.ResumeLayout(False)
        Me.ShelvedAirframePage.ResumeLayout(False)
        Me.ShelvedEnginePage.ResumeLayout(False)
        Me.ShelvedPropPage.ResumeLayout(False)
        Me.ShelvedAPUPage.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ShelvedItemsTabCtl As System.Windows.Forms.TabControl
    Friend WithEvents ShelvedAirframePage As System.Windows.Forms.TabPage
    Friend WithEvents ShelvedAirframeListView As System.Windows.Forms.ListView
    Friend WithEvents ShelvedEnginePage As System.Windows.Forms.TabPage
    Friend WithEvents ShelvedPropPage As System.Windows.Forms.TabPage
    Friend WithEvents ShelvedAPUPage As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShelvedEngineListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShelvedPropListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShelvedAPUListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents radioProp4Restore As System.Windows.Forms.RadioButton
    Friend WithEvents radioProp3Restore As System.Windows.Forms.RadioButton
    Friend WithEvents radioProp2Restore As System.Windows.Forms.RadioButton
    Friend WithEvents radioProp1Restore As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents radioAirframeRestore As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radioEng4Restore As System.Windows.Forms.RadioButton
    Friend WithEvents radioEng3Restore As System.Windows.Forms.RadioButton
    Friend WithEvents radioEng2Restore As System.Windows.Forms.RadioButton
    Friend WithEvents radioEng1Restore As System.Windows.Forms.RadioButton
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents radioAPURestore As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents checkLeaveCopyOnShelf As System.Windows.Forms.CheckBox
End Class
