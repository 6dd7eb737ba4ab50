<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShelvedAssemblies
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
        Me.ShelvedItemsTabCtl = New System.Windows.Forms.TabControl()
        Me.ShelvedAirframePage = New System.Windows.Forms.TabPage()
        Me.ShelvedAssemblyListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.radioAPU = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.radioProp4 = New System.Windows.Forms.RadioButton()
        Me.radioProp3 = New System.Windows.Forms.RadioButton()
        Me.radioProp2 = New System.Windows.Forms.RadioButton()
        Me.radioProp1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radioEng4 = New System.Windows.Forms.RadioButton()
        Me.radioEng3 = New System.Windows.Forms.RadioButton()
        Me.radioEng2 = New System.Windows.Forms.RadioButton()
        Me.radioEng1 = New System.Windows.Forms.RadioButton()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.btnClearSelection = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.edTailNum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edTotalHours = New System.Windows.Forms.TextBox()
        Me.edTotalCycles = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edModel = New System.Windows.Forms.TextBox()
        Me.edManufacturer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edSerialNum = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.edLastKnownPosition = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.checkRestoreHeaderInfo = New System.Windows.Forms.CheckBox()
        Me.AssemblyHelp = New System.Windows.Forms.HelpProvider()
        Me.checkLeaveCopyOnShelf = New System.Windows.Forms.CheckBox()
        Me.ShelvedItemsTabCtl.SuspendLayout
        Me.ShelvedAirframePage.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.SuspendLayout
        '
        'ShelvedItemsTabCtl
        '
        Me.ShelvedItemsTabCtl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ShelvedItemsTabCtl.Controls.Add(Me.ShelvedAirframePage)
        Me.ShelvedItemsTabCtl.Location = New System.Drawing.Point(6, 227)
        Me.ShelvedItemsTabCtl.Name = "ShelvedItemsTabCtl"
        Me.ShelvedItemsTabCtl.SelectedIndex = 0
        Me.ShelvedItemsTabCtl.Size = New System.Drawing.Size(724, 321)
        Me.ShelvedItemsTabCtl.TabIndex = 0
        '
        'ShelvedAirframePage
        '
        Me.ShelvedAirframePage.BackColor = System.Drawing.SystemColors.Control
        Me.ShelvedAirframePage.Controls.Add(Me.ShelvedAssemblyListView)
        Me.ShelvedAirframePage.Location = New System.Drawing.Point(4, 22)
        Me.ShelvedAirframePage.Name = "ShelvedAirframePage"
        Me.ShelvedAirframePage.Padding = New System.Windows.Forms.Padding(3)
        Me.ShelvedAirframePage.Size = New System.Drawing.Size(716, 295)
        Me.ShelvedAirframePage.TabIndex = 0
        Me.ShelvedAirframePage.Text = "Items"
        '
        'ShelvedAssemblyListView
        '
        Me.ShelvedAssemblyListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ShelvedAssemblyListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ShelvedAssemblyListView.FullRowSelect = true
        Me.ShelvedAssemblyListView.GridLines = true
        Me.ShelvedAssemblyListView.HideSelection = false
        Me.ShelvedAssemblyListView.Location = New System.Drawing.Point(5, 6)
        Me.ShelvedAssemblyListView.Name = "ShelvedAssemblyListView"
        Me.ShelvedAssemblyListView.Size = New System.Drawing.Size(705, 283)
        Me.ShelvedAssemblyListView.TabIndex = 0
        Me.ShelvedAssemblyListView.UseCompatibleStateImageBehavior = false
        Me.ShelvedAssemblyListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "#"
        Me.ColumnHeader8.Width = 40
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
        Me.ColumnHeader7.Width = 186
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 126)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Select Postion to Restore Item To"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.radioAPU)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(361, 23)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(66, 88)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = false
        '
        'radioAPU
        '
        Me.radioAPU.AutoSize = true
        Me.radioAPU.Location = New System.Drawing.Point(11, 34)
        Me.radioAPU.Name = "radioAPU"
        Me.radioAPU.Size = New System.Drawing.Size(47, 17)
        Me.radioAPU.TabIndex = 8
        Me.radioAPU.TabStop = true
        Me.radioAPU.Text = "APU"
        Me.radioAPU.UseVisualStyleBackColor = true
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radioProp4)
        Me.GroupBox4.Controls.Add(Me.radioProp3)
        Me.GroupBox4.Controls.Add(Me.radioProp2)
        Me.GroupBox4.Controls.Add(Me.radioProp1)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(192, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(163, 88)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "Select Propeller"
        '
        'radioProp4
        '
        Me.radioProp4.AutoSize = true
        Me.radioProp4.Location = New System.Drawing.Point(93, 52)
        Me.radioProp4.Name = "radioProp4"
        Me.radioProp4.Size = New System.Drawing.Size(56, 17)
        Me.radioProp4.TabIndex = 7
        Me.radioProp4.TabStop = true
        Me.radioProp4.Text = "Prop 4"
        Me.radioProp4.UseVisualStyleBackColor = true
        '
        'radioProp3
        '
        Me.radioProp3.AutoSize = true
        Me.radioProp3.Location = New System.Drawing.Point(93, 29)
        Me.radioProp3.Name = "radioProp3"
        Me.radioProp3.Size = New System.Drawing.Size(56, 17)
        Me.radioProp3.TabIndex = 6
        Me.radioProp3.TabStop = true
        Me.radioProp3.Text = "Prop 3"
        Me.radioProp3.UseVisualStyleBackColor = true
        '
        'radioProp2
        '
        Me.radioProp2.AutoSize = true
        Me.radioProp2.Location = New System.Drawing.Point(15, 52)
        Me.radioProp2.Name = "radioProp2"
        Me.radioProp2.Size = New System.Drawing.Size(56, 17)
        Me.radioProp2.TabIndex = 5
        Me.radioProp2.TabStop = true
        Me.radioProp2.Text = "Prop 2"
        Me.radioProp2.UseVisualStyleBackColor = true
        '
        'radioProp1
        '
        Me.radioProp1.AutoSize = true
        Me.radioProp1.Location = New System.Drawing.Point(15, 29)
        Me.radioProp1.Name = "radioProp1"
        Me.radioProp1.Size = New System.Drawing.Size(56, 17)
        Me.radioProp1.TabIndex = 4
        Me.radioProp1.TabStop = true
        Me.radioProp1.Text = "Prop 1"
        Me.radioProp1.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radioEng4)
        Me.GroupBox2.Controls.Add(Me.radioEng3)
        Me.GroupBox2.Controls.Add(Me.radioEng2)
        Me.GroupBox2.Controls.Add(Me.radioEng1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(9, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 88)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Select Engine"
        '
        'radioEng4
        '
        Me.radioEng4.AutoSize = true
        Me.radioEng4.Location = New System.Drawing.Point(98, 52)
        Me.radioEng4.Name = "radioEng4"
        Me.radioEng4.Size = New System.Drawing.Size(67, 17)
        Me.radioEng4.TabIndex = 3
        Me.radioEng4.TabStop = true
        Me.radioEng4.Text = "Engine 4"
        Me.radioEng4.UseVisualStyleBackColor = true
        '
        'radioEng3
        '
        Me.radioEng3.AutoSize = true
        Me.radioEng3.Location = New System.Drawing.Point(98, 29)
        Me.radioEng3.Name = "radioEng3"
        Me.radioEng3.Size = New System.Drawing.Size(67, 17)
        Me.radioEng3.TabIndex = 2
        Me.radioEng3.TabStop = true
        Me.radioEng3.Text = "Engine 3"
        Me.radioEng3.UseVisualStyleBackColor = true
        '
        'radioEng2
        '
        Me.radioEng2.AutoSize = true
        Me.radioEng2.Location = New System.Drawing.Point(12, 52)
        Me.radioEng2.Name = "radioEng2"
        Me.radioEng2.Size = New System.Drawing.Size(67, 17)
        Me.radioEng2.TabIndex = 1
        Me.radioEng2.TabStop = true
        Me.radioEng2.Text = "Engine 2"
        Me.radioEng2.UseVisualStyleBackColor = true
        '
        'radioEng1
        '
        Me.radioEng1.AutoSize = true
        Me.radioEng1.Location = New System.Drawing.Point(12, 29)
        Me.radioEng1.Name = "radioEng1"
        Me.radioEng1.Size = New System.Drawing.Size(67, 17)
        Me.radioEng1.TabIndex = 0
        Me.radioEng1.TabStop = true
        Me.radioEng1.Text = "Engine 1"
        Me.radioEng1.UseVisualStyleBackColor = true
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(477, 145)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(91, 36)
        Me.btnRestore.TabIndex = 0
        Me.btnRestore.Text = "&Restore"
        Me.btnRestore.UseVisualStyleBackColor = true
        '
        'btnClearSelection
        '
        Me.btnClearSelection.Location = New System.Drawing.Point(579, 208)
        Me.btnClearSelection.Name = "btnClearSelection"
        Me.btnClearSelection.Size = New System.Drawing.Size(93, 23)
        Me.btnClearSelection.TabIndex = 2
        Me.btnClearSelection.Text = "C&lear Selection"
        Me.btnClearSelection.UseVisualStyleBackColor = true
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.edTailNum)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.edTotalHours)
        Me.GroupBox6.Controls.Add(Me.edTotalCycles)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.edModel)
        Me.GroupBox6.Controls.Add(Me.edManufacturer)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.edSerialNum)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(606, 71)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = false
        Me.GroupBox6.Text = "Header Information"
        '
        'edTailNum
        '
        Me.edTailNum.Location = New System.Drawing.Point(55, 16)
        Me.edTailNum.Name = "edTailNum"
        Me.edTailNum.ReadOnly = true
        Me.edTailNum.Size = New System.Drawing.Size(119, 20)
        Me.edTailNum.TabIndex = 11
        Me.edTailNum.TabStop = false
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(12, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Reg #"
        '
        'edTotalHours
        '
        Me.edTotalHours.Location = New System.Drawing.Point(529, 16)
        Me.edTotalHours.Name = "edTotalHours"
        Me.edTotalHours.ReadOnly = true
        Me.edTotalHours.Size = New System.Drawing.Size(70, 20)
        Me.edTotalHours.TabIndex = 9
        Me.edTotalHours.TabStop = false
        '
        'edTotalCycles
        '
        Me.edTotalCycles.Location = New System.Drawing.Point(529, 43)
        Me.edTotalCycles.Name = "edTotalCycles"
        Me.edTotalCycles.ReadOnly = true
        Me.edTotalCycles.Size = New System.Drawing.Size(70, 20)
        Me.edTotalCycles.TabIndex = 8
        Me.edTotalCycles.TabStop = false
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(462, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Total Cycles"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(465, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Total Hours"
        '
        'edModel
        '
        Me.edModel.Location = New System.Drawing.Point(261, 44)
        Me.edModel.Name = "edModel"
        Me.edModel.ReadOnly = true
        Me.edModel.Size = New System.Drawing.Size(188, 20)
        Me.edModel.TabIndex = 5
        Me.edModel.TabStop = false
        '
        'edManufacturer
        '
        Me.edManufacturer.Location = New System.Drawing.Point(261, 16)
        Me.edManufacturer.Name = "edManufacturer"
        Me.edManufacturer.ReadOnly = true
        Me.edManufacturer.Size = New System.Drawing.Size(188, 20)
        Me.edManufacturer.TabIndex = 4
        Me.edManufacturer.TabStop = false
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(190, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Manufacturer"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(222, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Model"
        '
        'edSerialNum
        '
        Me.edSerialNum.Location = New System.Drawing.Point(55, 43)
        Me.edSerialNum.Name = "edSerialNum"
        Me.edSerialNum.ReadOnly = true
        Me.edSerialNum.Size = New System.Drawing.Size(119, 20)
        Me.edSerialNum.TabIndex = 1
        Me.edSerialNum.TabStop = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(6, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Serial #"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(626, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 48)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Last Known Position"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'edLastKnownPosition
        '
        Me.edLastKnownPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.edLastKnownPosition.Location = New System.Drawing.Point(685, 42)
        Me.edLastKnownPosition.Name = "edLastKnownPosition"
        Me.edLastKnownPosition.ReadOnly = true
        Me.edLastKnownPosition.Size = New System.Drawing.Size(35, 20)
        Me.edLastKnownPosition.TabIndex = 10
        Me.edLastKnownPosition.TabStop = false
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(673, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(57, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(480, 208)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(93, 23)
        Me.btnSelectAll.TabIndex = 3
        Me.btnSelectAll.Text = "Select &All"
        Me.btnSelectAll.UseVisualStyleBackColor = true
        '
        'checkRestoreHeaderInfo
        '
        Me.checkRestoreHeaderInfo.AutoSize = true
        Me.checkRestoreHeaderInfo.Checked = true
        Me.checkRestoreHeaderInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkRestoreHeaderInfo.Location = New System.Drawing.Point(462, 94)
        Me.checkRestoreHeaderInfo.Name = "checkRestoreHeaderInfo"
        Me.checkRestoreHeaderInfo.Size = New System.Drawing.Size(156, 17)
        Me.checkRestoreHeaderInfo.TabIndex = 13
        Me.checkRestoreHeaderInfo.Text = "Restore Header Information"
        Me.checkRestoreHeaderInfo.UseVisualStyleBackColor = true
        '
        'checkLeaveCopyOnShelf
        '
        Me.checkLeaveCopyOnShelf.AutoSize = true
        Me.checkLeaveCopyOnShelf.Location = New System.Drawing.Point(462, 117)
        Me.checkLeaveCopyOnShelf.Name = "checkLeaveCopyOnShelf"
        Me.checkLeaveCopyOnShelf.Size = New System.Drawing.Size(152, 17)
        Me.checkLeaveCopyOnShelf.TabIndex = 14
        Me.checkLeaveCopyOnShelf.Text = "Leave item copies on shelf"
        Me.checkLeaveCopyOnShelf.UseVisualStyleBackColor = true
        '
        'ShelvedAssemblies
        '
        Me.AcceptButton = Me.btnRestore
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(735, 553)
        Me.Controls.Add(Me.checkLeaveCopyOnShelf)
        Me.Controls.Add(Me.checkRestoreHeaderInfo)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.edLastKnownPosition)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.btnClearSelection)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ShelvedItemsTabCtl)
        Me.HelpButton = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "ShelvedAssemblies"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shelved Assemblies"
        Me.ShelvedItemsTabCtl.ResumeLayout(false)
        Me.ShelvedAirframePage.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents ShelvedItemsTabCtl As System.Windows.Forms.TabControl
    Friend WithEvents ShelvedAirframePage As System.Windows.Forms.TabPage
    Friend WithEvents ShelvedAssemblyListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents radioProp4 As System.Windows.Forms.RadioButton
    Friend WithEvents radioProp3 As System.Windows.Forms.RadioButton
    Friend WithEvents radioProp2 As System.Windows.Forms.RadioButton
    Friend WithEvents radioProp1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radioEng4 As System.Windows.Forms.RadioButton
    Friend WithEvents radioEng3 As System.Windows.Forms.RadioButton
    Friend WithEvents radioEng2 As System.Windows.Forms.RadioButton
    Friend WithEvents radioEng1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents radioAPU As System.Windows.Forms.RadioButton
    Friend WithEvents btnClearSelection As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edModel As System.Windows.Forms.TextBox
    Friend WithEvents edManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edSerialNum As System.Windows.Forms.TextBox
    Friend WithEvents edTotalHours As System.Windows.Forms.TextBox
    Friend WithEvents edTotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edLastKnownPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents checkRestoreHeaderInfo As System.Windows.Forms.CheckBox
    Friend WithEvents AssemblyHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents edTailNum As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents checkLeaveCopyOnShelf As System.Windows.Forms.CheckBox
End Class
