<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateAircraft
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateAircraft))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.edAirframeAvgCycles = New System.Windows.Forms.TextBox()
        Me.edAirframeActHours = New System.Windows.Forms.TextBox()
        Me.edAirframeActRIN = New System.Windows.Forms.TextBox()
        Me.edAirframeAvgHours = New System.Windows.Forms.TextBox()
        Me.edAirframeAvgRIN = New System.Windows.Forms.TextBox()
        Me.edAirframeActCycles = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRINHelp = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.edAirframeAvgLandings = New System.Windows.Forms.TextBox()
        Me.edAirframeActLandings = New System.Windows.Forms.TextBox()
        Me.cbIsRotorcraft = New System.Windows.Forms.CheckBox()
        Me.edHourMeter = New System.Windows.Forms.TextBox()
        Me.edCreatedBy = New System.Windows.Forms.TextBox()
        Me.staticHourMeter = New System.Windows.Forms.TextBox()
        Me.edAircraftRegNum = New System.Windows.Forms.TextBox()
        Me.numEngineCount = New System.Windows.Forms.NumericUpDown()
        Me.numPropCount = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.edEng4ActHours = New System.Windows.Forms.TextBox()
        Me.edEng4AvgCycles = New System.Windows.Forms.TextBox()
        Me.edEng4ActCycles = New System.Windows.Forms.TextBox()
        Me.edEng4AvgHours = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.edEng3ActHours = New System.Windows.Forms.TextBox()
        Me.edEng3AvgCycles = New System.Windows.Forms.TextBox()
        Me.edEng3ActCycles = New System.Windows.Forms.TextBox()
        Me.edEng3AvgHours = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.edEng2ActHours = New System.Windows.Forms.TextBox()
        Me.edEng2AvgCycles = New System.Windows.Forms.TextBox()
        Me.edEng2ActCycles = New System.Windows.Forms.TextBox()
        Me.edEng2AvgHours = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.edEng1ActHours = New System.Windows.Forms.TextBox()
        Me.edEng1AvgCycles = New System.Windows.Forms.TextBox()
        Me.edEng1ActCycles = New System.Windows.Forms.TextBox()
        Me.edEng1AvgHours = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.edProp4ActHours = New System.Windows.Forms.TextBox()
        Me.edProp4AvgCycles = New System.Windows.Forms.TextBox()
        Me.edProp4ActCycles = New System.Windows.Forms.TextBox()
        Me.edProp4AvgHours = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.edProp3ActHours = New System.Windows.Forms.TextBox()
        Me.edProp3AvgCycles = New System.Windows.Forms.TextBox()
        Me.edProp3ActCycles = New System.Windows.Forms.TextBox()
        Me.edProp3AvgHours = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.edProp2ActHours = New System.Windows.Forms.TextBox()
        Me.edProp2AvgCycles = New System.Windows.Forms.TextBox()
        Me.edProp2ActCycles = New System.Windows.Forms.TextBox()
        Me.edProp2AvgHours = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.edProp1ActHours = New System.Windows.Forms.TextBox()
        Me.edProp1AvgCycles = New System.Windows.Forms.TextBox()
        Me.edProp1ActCycles = New System.Windows.Forms.TextBox()
        Me.edProp1AvgHours = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pictAirframeImage = New System.Windows.Forms.PictureBox()
        Me.WizErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.numEngineCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPropCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.pictAirframeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(92, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Hours"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(154, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Cycles"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(220, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "RIN"
        '
        'edAirframeAvgCycles
        '
        Me.edAirframeAvgCycles.Location = New System.Drawing.Point(152, 133)
        Me.edAirframeAvgCycles.MaxLength = 10
        Me.edAirframeAvgCycles.Name = "edAirframeAvgCycles"
        Me.edAirframeAvgCycles.Size = New System.Drawing.Size(65, 20)
        Me.edAirframeAvgCycles.TabIndex = 9
        Me.edAirframeAvgCycles.Text = "1"
        '
        'edAirframeActHours
        '
        Me.edAirframeActHours.Location = New System.Drawing.Point(85, 109)
        Me.edAirframeActHours.MaxLength = 10
        Me.edAirframeActHours.Name = "edAirframeActHours"
        Me.edAirframeActHours.Size = New System.Drawing.Size(66, 20)
        Me.edAirframeActHours.TabIndex = 6
        '
        'edAirframeActRIN
        '
        Me.edAirframeActRIN.Enabled = False
        Me.edAirframeActRIN.Location = New System.Drawing.Point(217, 109)
        Me.edAirframeActRIN.MaxLength = 10
        Me.edAirframeActRIN.Name = "edAirframeActRIN"
        Me.edAirframeActRIN.Size = New System.Drawing.Size(53, 20)
        Me.edAirframeActRIN.TabIndex = 10
        '
        'edAirframeAvgHours
        '
        Me.edAirframeAvgHours.Location = New System.Drawing.Point(85, 133)
        Me.edAirframeAvgHours.MaxLength = 10
        Me.edAirframeAvgHours.Name = "edAirframeAvgHours"
        Me.edAirframeAvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edAirframeAvgHours.TabIndex = 7
        Me.edAirframeAvgHours.Text = "1"
        '
        'edAirframeAvgRIN
        '
        Me.edAirframeAvgRIN.Enabled = False
        Me.edAirframeAvgRIN.Location = New System.Drawing.Point(218, 133)
        Me.edAirframeAvgRIN.MaxLength = 10
        Me.edAirframeAvgRIN.Name = "edAirframeAvgRIN"
        Me.edAirframeAvgRIN.Size = New System.Drawing.Size(52, 20)
        Me.edAirframeAvgRIN.TabIndex = 11
        Me.edAirframeAvgRIN.Text = "1"
        '
        'edAirframeActCycles
        '
        Me.edAirframeActCycles.Location = New System.Drawing.Point(151, 109)
        Me.edAirframeActCycles.MaxLength = 10
        Me.edAirframeActCycles.Name = "edAirframeActCycles"
        Me.edAirframeActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edAirframeActCycles.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.btnRINHelp)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.edAirframeAvgLandings)
        Me.GroupBox1.Controls.Add(Me.edAirframeActLandings)
        Me.GroupBox1.Controls.Add(Me.cbIsRotorcraft)
        Me.GroupBox1.Controls.Add(Me.edHourMeter)
        Me.GroupBox1.Controls.Add(Me.edCreatedBy)
        Me.GroupBox1.Controls.Add(Me.staticHourMeter)
        Me.GroupBox1.Controls.Add(Me.edAircraftRegNum)
        Me.GroupBox1.Controls.Add(Me.numEngineCount)
        Me.GroupBox1.Controls.Add(Me.numPropCount)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.edAirframeAvgRIN)
        Me.GroupBox1.Controls.Add(Me.edAirframeActHours)
        Me.GroupBox1.Controls.Add(Me.edAirframeAvgHours)
        Me.GroupBox1.Controls.Add(Me.edAirframeActCycles)
        Me.GroupBox1.Controls.Add(Me.edAirframeAvgCycles)
        Me.GroupBox1.Controls.Add(Me.edAirframeActRIN)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(118, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 165)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Airframe"
        '
        'btnRINHelp
        '
        Me.btnRINHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRINHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRINHelp.Location = New System.Drawing.Point(245, 86)
        Me.btnRINHelp.Name = "btnRINHelp"
        Me.btnRINHelp.Size = New System.Drawing.Size(18, 21)
        Me.btnRINHelp.TabIndex = 79
        Me.btnRINHelp.Text = "?"
        Me.btnRINHelp.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(274, 93)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "Landings"
        '
        'edAirframeAvgLandings
        '
        Me.edAirframeAvgLandings.Location = New System.Drawing.Point(272, 133)
        Me.edAirframeAvgLandings.MaxLength = 10
        Me.edAirframeAvgLandings.Name = "edAirframeAvgLandings"
        Me.edAirframeAvgLandings.Size = New System.Drawing.Size(52, 20)
        Me.edAirframeAvgLandings.TabIndex = 13
        Me.edAirframeAvgLandings.Text = "1"
        '
        'edAirframeActLandings
        '
        Me.edAirframeActLandings.Location = New System.Drawing.Point(272, 109)
        Me.edAirframeActLandings.MaxLength = 10
        Me.edAirframeActLandings.Name = "edAirframeActLandings"
        Me.edAirframeActLandings.Size = New System.Drawing.Size(52, 20)
        Me.edAirframeActLandings.TabIndex = 12
        '
        'cbIsRotorcraft
        '
        Me.cbIsRotorcraft.AutoSize = True
        Me.cbIsRotorcraft.BackColor = System.Drawing.SystemColors.Control
        Me.cbIsRotorcraft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIsRotorcraft.Location = New System.Drawing.Point(97, 68)
        Me.cbIsRotorcraft.Name = "cbIsRotorcraft"
        Me.cbIsRotorcraft.Size = New System.Drawing.Size(73, 17)
        Me.cbIsRotorcraft.TabIndex = 2
        Me.cbIsRotorcraft.Text = "Rotorcraft"
        Me.cbIsRotorcraft.UseVisualStyleBackColor = False
        '
        'edHourMeter
        '
        Me.edHourMeter.Location = New System.Drawing.Point(408, 63)
        Me.edHourMeter.MaxLength = 9
        Me.edHourMeter.Name = "edHourMeter"
        Me.edHourMeter.Size = New System.Drawing.Size(80, 20)
        Me.edHourMeter.TabIndex = 5
        Me.edHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edCreatedBy
        '
        Me.edCreatedBy.Location = New System.Drawing.Point(97, 42)
        Me.edCreatedBy.MaxLength = 50
        Me.edCreatedBy.Name = "edCreatedBy"
        Me.edCreatedBy.Size = New System.Drawing.Size(107, 20)
        Me.edCreatedBy.TabIndex = 1
        '
        'staticHourMeter
        '
        Me.staticHourMeter.BackColor = System.Drawing.Color.Black
        Me.staticHourMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.staticHourMeter.ForeColor = System.Drawing.Color.White
        Me.staticHourMeter.Location = New System.Drawing.Point(408, 86)
        Me.staticHourMeter.MaxLength = 9
        Me.staticHourMeter.Name = "staticHourMeter"
        Me.staticHourMeter.ReadOnly = True
        Me.staticHourMeter.Size = New System.Drawing.Size(80, 20)
        Me.staticHourMeter.TabIndex = 75
        Me.staticHourMeter.TabStop = False
        Me.staticHourMeter.Text = "0"
        Me.staticHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edAircraftRegNum
        '
        Me.edAircraftRegNum.Location = New System.Drawing.Point(97, 19)
        Me.edAircraftRegNum.MaxLength = 50
        Me.edAircraftRegNum.Name = "edAircraftRegNum"
        Me.edAircraftRegNum.Size = New System.Drawing.Size(107, 20)
        Me.edAircraftRegNum.TabIndex = 0
        '
        'numEngineCount
        '
        Me.numEngineCount.Location = New System.Drawing.Point(408, 19)
        Me.numEngineCount.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numEngineCount.Name = "numEngineCount"
        Me.numEngineCount.Size = New System.Drawing.Size(39, 20)
        Me.numEngineCount.TabIndex = 3
        Me.numEngineCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPropCount
        '
        Me.numPropCount.Location = New System.Drawing.Point(408, 41)
        Me.numPropCount.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numPropCount.Name = "numPropCount"
        Me.numPropCount.Size = New System.Drawing.Size(39, 20)
        Me.numPropCount.TabIndex = 4
        Me.numPropCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(342, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "Hour Meter"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(33, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "Created By"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(308, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "How Many Props?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(297, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "How Many Engines?"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Registration Num"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "Daily Average"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(42, 111)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 65
        Me.Label19.Text = "Actual"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(687, 101)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Engines"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.edEng4ActHours)
        Me.GroupBox7.Controls.Add(Me.edEng4AvgCycles)
        Me.GroupBox7.Controls.Add(Me.edEng4ActCycles)
        Me.GroupBox7.Controls.Add(Me.edEng4AvgHours)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(533, 9)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox7.TabIndex = 86
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Eng 4"
        '
        'edEng4ActHours
        '
        Me.edEng4ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edEng4ActHours.MaxLength = 10
        Me.edEng4ActHours.Name = "edEng4ActHours"
        Me.edEng4ActHours.ReadOnly = True
        Me.edEng4ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng4ActHours.TabIndex = 0
        '
        'edEng4AvgCycles
        '
        Me.edEng4AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edEng4AvgCycles.MaxLength = 10
        Me.edEng4AvgCycles.Name = "edEng4AvgCycles"
        Me.edEng4AvgCycles.ReadOnly = True
        Me.edEng4AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng4AvgCycles.TabIndex = 3
        Me.edEng4AvgCycles.Text = "1"
        '
        'edEng4ActCycles
        '
        Me.edEng4ActCycles.AcceptsReturn = True
        Me.edEng4ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edEng4ActCycles.MaxLength = 10
        Me.edEng4ActCycles.Name = "edEng4ActCycles"
        Me.edEng4ActCycles.ReadOnly = True
        Me.edEng4ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng4ActCycles.TabIndex = 2
        '
        'edEng4AvgHours
        '
        Me.edEng4AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edEng4AvgHours.MaxLength = 10
        Me.edEng4AvgHours.Name = "edEng4AvgHours"
        Me.edEng4AvgHours.ReadOnly = True
        Me.edEng4AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng4AvgHours.TabIndex = 1
        Me.edEng4AvgHours.Text = "1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(6, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Hours"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(70, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Cycles"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.edEng3ActHours)
        Me.GroupBox6.Controls.Add(Me.edEng3AvgCycles)
        Me.GroupBox6.Controls.Add(Me.edEng3ActCycles)
        Me.GroupBox6.Controls.Add(Me.edEng3AvgHours)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(382, 9)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox6.TabIndex = 86
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Eng 3"
        '
        'edEng3ActHours
        '
        Me.edEng3ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edEng3ActHours.MaxLength = 10
        Me.edEng3ActHours.Name = "edEng3ActHours"
        Me.edEng3ActHours.ReadOnly = True
        Me.edEng3ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng3ActHours.TabIndex = 0
        '
        'edEng3AvgCycles
        '
        Me.edEng3AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edEng3AvgCycles.MaxLength = 10
        Me.edEng3AvgCycles.Name = "edEng3AvgCycles"
        Me.edEng3AvgCycles.ReadOnly = True
        Me.edEng3AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng3AvgCycles.TabIndex = 3
        Me.edEng3AvgCycles.Text = "1"
        '
        'edEng3ActCycles
        '
        Me.edEng3ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edEng3ActCycles.MaxLength = 10
        Me.edEng3ActCycles.Name = "edEng3ActCycles"
        Me.edEng3ActCycles.ReadOnly = True
        Me.edEng3ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng3ActCycles.TabIndex = 2
        '
        'edEng3AvgHours
        '
        Me.edEng3AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edEng3AvgHours.MaxLength = 10
        Me.edEng3AvgHours.Name = "edEng3AvgHours"
        Me.edEng3AvgHours.ReadOnly = True
        Me.edEng3AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng3AvgHours.TabIndex = 1
        Me.edEng3AvgHours.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(6, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Hours"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(77, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Cycles"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.edEng2ActHours)
        Me.GroupBox5.Controls.Add(Me.edEng2AvgCycles)
        Me.GroupBox5.Controls.Add(Me.edEng2ActCycles)
        Me.GroupBox5.Controls.Add(Me.edEng2AvgHours)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(231, 9)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Eng 2"
        '
        'edEng2ActHours
        '
        Me.edEng2ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edEng2ActHours.MaxLength = 10
        Me.edEng2ActHours.Name = "edEng2ActHours"
        Me.edEng2ActHours.ReadOnly = True
        Me.edEng2ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng2ActHours.TabIndex = 0
        '
        'edEng2AvgCycles
        '
        Me.edEng2AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edEng2AvgCycles.MaxLength = 10
        Me.edEng2AvgCycles.Name = "edEng2AvgCycles"
        Me.edEng2AvgCycles.ReadOnly = True
        Me.edEng2AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng2AvgCycles.TabIndex = 3
        Me.edEng2AvgCycles.Text = "1"
        '
        'edEng2ActCycles
        '
        Me.edEng2ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edEng2ActCycles.MaxLength = 10
        Me.edEng2ActCycles.Name = "edEng2ActCycles"
        Me.edEng2ActCycles.ReadOnly = True
        Me.edEng2ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng2ActCycles.TabIndex = 2
        '
        'edEng2AvgHours
        '
        Me.edEng2AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edEng2AvgHours.MaxLength = 10
        Me.edEng2AvgHours.Name = "edEng2AvgHours"
        Me.edEng2AvgHours.ReadOnly = True
        Me.edEng2AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng2AvgHours.TabIndex = 1
        Me.edEng2AvgHours.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Hours"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(81, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Cycles"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.edEng1ActHours)
        Me.GroupBox4.Controls.Add(Me.edEng1AvgCycles)
        Me.GroupBox4.Controls.Add(Me.edEng1ActCycles)
        Me.GroupBox4.Controls.Add(Me.edEng1AvgHours)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(80, 9)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox4.TabIndex = 85
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Eng 1"
        '
        'edEng1ActHours
        '
        Me.edEng1ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edEng1ActHours.MaxLength = 10
        Me.edEng1ActHours.Name = "edEng1ActHours"
        Me.edEng1ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng1ActHours.TabIndex = 0
        Me.edEng1ActHours.Text = "12345.67"
        '
        'edEng1AvgCycles
        '
        Me.edEng1AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edEng1AvgCycles.MaxLength = 10
        Me.edEng1AvgCycles.Name = "edEng1AvgCycles"
        Me.edEng1AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng1AvgCycles.TabIndex = 3
        Me.edEng1AvgCycles.Text = "1"
        '
        'edEng1ActCycles
        '
        Me.edEng1ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edEng1ActCycles.MaxLength = 10
        Me.edEng1ActCycles.Name = "edEng1ActCycles"
        Me.edEng1ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edEng1ActCycles.TabIndex = 2
        '
        'edEng1AvgHours
        '
        Me.edEng1AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edEng1AvgHours.MaxLength = 10
        Me.edEng1AvgHours.Name = "edEng1AvgHours"
        Me.edEng1AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edEng1AvgHours.TabIndex = 1
        Me.edEng1AvgHours.Text = "1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Location = New System.Drawing.Point(6, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Hours"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Location = New System.Drawing.Point(78, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Cycles"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Daily Average"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(41, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "Actual"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.GroupBox9)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.GroupBox10)
        Me.GroupBox3.Controls.Add(Me.GroupBox11)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 282)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(687, 105)
        Me.GroupBox3.TabIndex = 85
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Propellers"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.edProp4ActHours)
        Me.GroupBox8.Controls.Add(Me.edProp4AvgCycles)
        Me.GroupBox8.Controls.Add(Me.edProp4ActCycles)
        Me.GroupBox8.Controls.Add(Me.edProp4AvgHours)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(533, 10)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox8.TabIndex = 88
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Prop 4"
        '
        'edProp4ActHours
        '
        Me.edProp4ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edProp4ActHours.MaxLength = 10
        Me.edProp4ActHours.Name = "edProp4ActHours"
        Me.edProp4ActHours.ReadOnly = True
        Me.edProp4ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp4ActHours.TabIndex = 0
        '
        'edProp4AvgCycles
        '
        Me.edProp4AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edProp4AvgCycles.MaxLength = 10
        Me.edProp4AvgCycles.Name = "edProp4AvgCycles"
        Me.edProp4AvgCycles.ReadOnly = True
        Me.edProp4AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp4AvgCycles.TabIndex = 3
        Me.edProp4AvgCycles.Text = "1"
        '
        'edProp4ActCycles
        '
        Me.edProp4ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edProp4ActCycles.MaxLength = 10
        Me.edProp4ActCycles.Name = "edProp4ActCycles"
        Me.edProp4ActCycles.ReadOnly = True
        Me.edProp4ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp4ActCycles.TabIndex = 2
        '
        'edProp4AvgHours
        '
        Me.edProp4AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edProp4AvgHours.MaxLength = 10
        Me.edProp4AvgHours.Name = "edProp4AvgHours"
        Me.edProp4AvgHours.ReadOnly = True
        Me.edProp4AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp4AvgHours.TabIndex = 1
        Me.edProp4AvgHours.Text = "1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(6, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Hours"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(70, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 13)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Cycles"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(4, 71)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 13)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "Daily Average"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.edProp3ActHours)
        Me.GroupBox9.Controls.Add(Me.edProp3AvgCycles)
        Me.GroupBox9.Controls.Add(Me.edProp3ActCycles)
        Me.GroupBox9.Controls.Add(Me.edProp3AvgHours)
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(382, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox9.TabIndex = 90
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Prop 3"
        '
        'edProp3ActHours
        '
        Me.edProp3ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edProp3ActHours.MaxLength = 10
        Me.edProp3ActHours.Name = "edProp3ActHours"
        Me.edProp3ActHours.ReadOnly = True
        Me.edProp3ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp3ActHours.TabIndex = 0
        '
        'edProp3AvgCycles
        '
        Me.edProp3AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edProp3AvgCycles.MaxLength = 10
        Me.edProp3AvgCycles.Name = "edProp3AvgCycles"
        Me.edProp3AvgCycles.ReadOnly = True
        Me.edProp3AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp3AvgCycles.TabIndex = 3
        Me.edProp3AvgCycles.Text = "1"
        '
        'edProp3ActCycles
        '
        Me.edProp3ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edProp3ActCycles.MaxLength = 10
        Me.edProp3ActCycles.Name = "edProp3ActCycles"
        Me.edProp3ActCycles.ReadOnly = True
        Me.edProp3ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp3ActCycles.TabIndex = 2
        '
        'edProp3AvgHours
        '
        Me.edProp3AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edProp3AvgHours.MaxLength = 10
        Me.edProp3AvgHours.Name = "edProp3AvgHours"
        Me.edProp3AvgHours.ReadOnly = True
        Me.edProp3AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp3AvgHours.TabIndex = 1
        Me.edProp3AvgHours.Text = "1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Location = New System.Drawing.Point(6, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Hours"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Location = New System.Drawing.Point(77, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "Cycles"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(37, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 13)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "Actual"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.edProp2ActHours)
        Me.GroupBox10.Controls.Add(Me.edProp2AvgCycles)
        Me.GroupBox10.Controls.Add(Me.edProp2ActCycles)
        Me.GroupBox10.Controls.Add(Me.edProp2AvgHours)
        Me.GroupBox10.Controls.Add(Me.Label25)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(231, 10)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox10.TabIndex = 89
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Prop 2"
        '
        'edProp2ActHours
        '
        Me.edProp2ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edProp2ActHours.MaxLength = 10
        Me.edProp2ActHours.Name = "edProp2ActHours"
        Me.edProp2ActHours.ReadOnly = True
        Me.edProp2ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp2ActHours.TabIndex = 0
        '
        'edProp2AvgCycles
        '
        Me.edProp2AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edProp2AvgCycles.MaxLength = 10
        Me.edProp2AvgCycles.Name = "edProp2AvgCycles"
        Me.edProp2AvgCycles.ReadOnly = True
        Me.edProp2AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp2AvgCycles.TabIndex = 3
        Me.edProp2AvgCycles.Text = "1"
        '
        'edProp2ActCycles
        '
        Me.edProp2ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edProp2ActCycles.MaxLength = 10
        Me.edProp2ActCycles.Name = "edProp2ActCycles"
        Me.edProp2ActCycles.ReadOnly = True
        Me.edProp2ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp2ActCycles.TabIndex = 2
        '
        'edProp2AvgHours
        '
        Me.edProp2AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edProp2AvgHours.MaxLength = 10
        Me.edProp2AvgHours.Name = "edProp2AvgHours"
        Me.edProp2AvgHours.ReadOnly = True
        Me.edProp2AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp2AvgHours.TabIndex = 1
        Me.edProp2AvgHours.Text = "1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Location = New System.Drawing.Point(6, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Hours"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(81, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Cycles"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.edProp1ActHours)
        Me.GroupBox11.Controls.Add(Me.edProp1AvgCycles)
        Me.GroupBox11.Controls.Add(Me.edProp1ActCycles)
        Me.GroupBox11.Controls.Add(Me.edProp1AvgHours)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(80, 10)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(145, 84)
        Me.GroupBox11.TabIndex = 87
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Prop 1"
        '
        'edProp1ActHours
        '
        Me.edProp1ActHours.Location = New System.Drawing.Point(4, 34)
        Me.edProp1ActHours.MaxLength = 10
        Me.edProp1ActHours.Name = "edProp1ActHours"
        Me.edProp1ActHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp1ActHours.TabIndex = 0
        '
        'edProp1AvgCycles
        '
        Me.edProp1AvgCycles.Location = New System.Drawing.Point(73, 58)
        Me.edProp1AvgCycles.MaxLength = 10
        Me.edProp1AvgCycles.Name = "edProp1AvgCycles"
        Me.edProp1AvgCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp1AvgCycles.TabIndex = 3
        Me.edProp1AvgCycles.Text = "1"
        '
        'edProp1ActCycles
        '
        Me.edProp1ActCycles.Location = New System.Drawing.Point(73, 34)
        Me.edProp1ActCycles.MaxLength = 10
        Me.edProp1ActCycles.Name = "edProp1ActCycles"
        Me.edProp1ActCycles.Size = New System.Drawing.Size(66, 20)
        Me.edProp1ActCycles.TabIndex = 2
        '
        'edProp1AvgHours
        '
        Me.edProp1AvgHours.Location = New System.Drawing.Point(4, 58)
        Me.edProp1AvgHours.MaxLength = 10
        Me.edProp1AvgHours.Name = "edProp1AvgHours"
        Me.edProp1AvgHours.Size = New System.Drawing.Size(66, 20)
        Me.edProp1AvgHours.TabIndex = 1
        Me.edProp1AvgHours.Text = "1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Location = New System.Drawing.Point(6, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Hours"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Location = New System.Drawing.Point(78, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Cycles"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(533, 393)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(614, 393)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pictAirframeImage
        '
        Me.pictAirframeImage.Image = CType(resources.GetObject("pictAirframeImage.Image"), System.Drawing.Image)
        Me.pictAirframeImage.Location = New System.Drawing.Point(12, 12)
        Me.pictAirframeImage.Name = "pictAirframeImage"
        Me.pictAirframeImage.Size = New System.Drawing.Size(100, 100)
        Me.pictAirframeImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictAirframeImage.TabIndex = 88
        Me.pictAirframeImage.TabStop = False
        '
        'WizErrMsg
        '
        Me.WizErrMsg.ContainerControl = Me
        '
        'CreateAircraft
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(701, 418)
        Me.Controls.Add(Me.pictAirframeImage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "CreateAircraft"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Aircraft Wizard"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numEngineCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPropCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.pictAirframeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents edAirframeAvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeActHours As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeActRIN As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeAvgHours As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeAvgRIN As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeActCycles As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents edEng1ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng1AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng1ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng1AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pictAirframeImage As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents edEng4ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng4AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng4ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng4AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents edEng3ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng3AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng3ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng3AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents edEng2ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edEng2AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng2ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edEng2AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents edProp4ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edProp4AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp4ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp4AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents edProp3ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edProp3AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp3ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp3AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents edProp2ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edProp2AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp2ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp2AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents edProp1ActHours As System.Windows.Forms.TextBox
    Friend WithEvents edProp1AvgCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp1ActCycles As System.Windows.Forms.TextBox
    Friend WithEvents edProp1AvgHours As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cbIsRotorcraft As System.Windows.Forms.CheckBox
    Friend WithEvents edHourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edCreatedBy As System.Windows.Forms.TextBox
    Friend WithEvents staticHourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edAircraftRegNum As System.Windows.Forms.TextBox
    Friend WithEvents numEngineCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPropCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WizErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents edAirframeAvgLandings As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeActLandings As System.Windows.Forms.TextBox
    Friend WithEvents btnRINHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
End Class
