<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZalvoNia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        InitializeComponentPart1()
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart1()
        Me.components = New System.ComponentModel.Container()
        Me.ZalvoNiaMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CompactDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportZalvoNiaFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportZalvoNia2xFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAircraftDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetNetworkPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetWindowLocationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegisterThisProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectSkinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbXPBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbXPOlive = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbXPMetallic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbXPRoyale = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbOffice2007Blue = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbOffice2007Black = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbVistaAeroClassic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbOSXAqua = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbOSXBrushed = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbOSXMetallic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbxpOliveskin = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysGrantExclusiveUseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAnItemToShelfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShelvedItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveAnAssemblyToShelfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShelvedAssembliesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditDropdownListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditHourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReleaseNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnlockSystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetworkConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoggedInUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FleetReporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllAircraftListView = New gListviewControl.gListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ZalvoNiaMainTabCtl = New System.Windows.Forms.TabControl()
        Me.AircraftListTabPage = New System.Windows.Forms.TabPage()
        Me.DetailTabPage = New System.Windows.Forms.TabPage()
        Me.PanelNoDBSelected = New System.Windows.Forms.Panel()
        Me.AircraftSelectToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PanelDBOpen = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OpenAircraftSelectToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.NewAircraftSelectToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.DeleteAircraftSelectToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.LoggedInUserAircraftToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.imgLockStatus = New System.Windows.Forms.PictureBox()
        Me.edLastUpdatedOn = New System.Windows.Forms.TextBox()
        Me.DetailPageToolStrip = New System.Windows.Forms.ToolStrip()
        Me.AircraftViewsTabCtl = New System.Windows.Forms.TabControl()
        Me.numPropCount = New System.Windows.Forms.NumericUpDown()
        Me.numEngineCount = New System.Windows.Forms.NumericUpDown()
        Me.dtLastFlight = New System.Windows.Forms.DateTimePicker()
        Me.edCreatedBy = New System.Windows.Forms.TextBox()
        Me.edNotes = New System.Windows.Forms.TextBox()
        Me.edTailNum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labelNotes = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SaveAircraftDetailToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.SaveCloseAircraftDetailToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.ReportBuilderAircraftDetailToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.TabViewAircraftViewTabPage = New System.Windows.Forms.TabPage()
        Me.DueListAircraftViewTabPage = New System.Windows.Forms.TabPage()
        Me.CustomerAircraftViewTabPage = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.DetailAirframeTabPage = New System.Windows.Forms.TabPage()
        Me.DetailEng1TabPage = New System.Windows.Forms.TabPage()
        Me.DetailEng2TabPage = New System.Windows.Forms.TabPage()
        Me.DetailEng3TabPage = New System.Windows.Forms.TabPage()
        Me.DetailEng4TabPage = New System.Windows.Forms.TabPage()
        Me.DetailProp1TabPage = New System.Windows.Forms.TabPage()
        Me.DetailProp2TabPage = New System.Windows.Forms.TabPage()
        Me.DetailProp3TabPage = New System.Windows.Forms.TabPage()
        Me.DetailProp4TabPage = New System.Windows.Forms.TabPage()
        Me.DetailAPUTabPage = New System.Windows.Forms.TabPage()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.AirframeGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAirframeDeleteItem = New System.Windows.Forms.Button()
        Me.btnAirframeWeightAndBalance = New System.Windows.Forms.Button()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.btnAirframeEditItem = New System.Windows.Forms.Button()
        Me.btnAirframeAddItem = New System.Windows.Forms.Button()
        Me.AirframeDetailListView = New gListviewControl.gListView()
        Me.edAirframeHourMeter = New System.Windows.Forms.TextBox()
        Me.edAirframeSerialNum = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.AirframeGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AirframeGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.imgAirframe = New System.Windows.Forms.PictureBox()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox40 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DetailPageToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AirframeToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAirframeAddHours = New System.Windows.Forms.Button()
        Me.edAirframeTotalHours = New System.Windows.Forms.TextBox()
        Me.edAirframeAvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnAirframeAddRIN = New System.Windows.Forms.Button()
        Me.edAirframeTotalRIN = New System.Windows.Forms.TextBox()
        Me.edAirframeAvgRINDay = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.edAirframeTotalLandings = New System.Windows.Forms.TextBox()
        Me.edAirframeAvgLandingsDay = New System.Windows.Forms.TextBox()
        Me.btnAirframeAddLandings = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.ColumnHeader99 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader98 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader97 = New System.Windows.Forms.ColumnHeader()
        Me.ItemNumberHeader = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ItemStatusImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAirframeAddCycles = New System.Windows.Forms.Button()
        Me.edAirframeTotalCycles = New System.Windows.Forms.TextBox()
        Me.edAirframeAvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnAirframeAddModel = New System.Windows.Forms.Button()
        Me.btnAirframeAddMfg = New System.Windows.Forms.Button()
        Me.cbAirframeModel = New System.Windows.Forms.ComboBox()
        Me.cbAirframeMfg = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.btnEng1DeleteItem = New System.Windows.Forms.Button()
        Me.btnEng1EditItem = New System.Windows.Forms.Button()
        Me.btnEng1AddItem = New System.Windows.Forms.Button()
        Me.Eng1DetailListView = New gListviewControl.gListView()
        Me.edEng1HourMeter = New System.Windows.Forms.TextBox()
        Me.edEng1SerialNum = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.imgEng1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader100 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader101 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader96 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader()
        Me.btnEng1AddCycles = New System.Windows.Forms.Button()
        Me.edEng1TotalCycles = New System.Windows.Forms.TextBox()
        Me.edEng1AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnEng1AddHours = New System.Windows.Forms.Button()
        Me.edEng1TotalHours = New System.Windows.Forms.TextBox()
        Me.edEng1AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.btnEng1AddModel = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.cbEng1Model = New System.Windows.Forms.ComboBox()
        Me.cbEng1Mfg = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.btnEng2DeleteItem = New System.Windows.Forms.Button()
        Me.btnEng2EditItem = New System.Windows.Forms.Button()
        Me.btnEng2AddItem = New System.Windows.Forms.Button()
        Me.Eng2DetailListView = New gListviewControl.gListView()
        Me.edEng2HourMeter = New System.Windows.Forms.TextBox()
        Me.edEng2SerialNum = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.imgEng2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader102 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader104 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader103 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader()
        Me.btnEng2AddCycles = New System.Windows.Forms.Button()
        Me.edEng2TotalCycles = New System.Windows.Forms.TextBox()
        Me.edEng2AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.btnEng2AddHours = New System.Windows.Forms.Button()
        Me.edEng2TotalHours = New System.Windows.Forms.TextBox()
        Me.edEng2AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btnEng2AddModel = New System.Windows.Forms.Button()
        Me.btnEng2AddMfg = New System.Windows.Forms.Button()
        Me.cbEng2Model = New System.Windows.Forms.ComboBox()
        Me.cbEng2Mfg = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.btnEng3DeleteItem = New System.Windows.Forms.Button()
        Me.btnEng3EditItem = New System.Windows.Forms.Button()
        Me.btnEng3AddItem = New System.Windows.Forms.Button()
        Me.Eng3DetailListView = New gListviewControl.gListView()
        Me.edEng3HourMeter = New System.Windows.Forms.TextBox()
        Me.edEng3SerialNum = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.imgEng3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader105 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader107 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader106 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader()
        Me.btnEng3AddCycles = New System.Windows.Forms.Button()
        Me.edEng3TotalCycles = New System.Windows.Forms.TextBox()
        Me.edEng3AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.btnEng3AddHours = New System.Windows.Forms.Button()
        Me.edEng3TotalHours = New System.Windows.Forms.TextBox()
        Me.edEng3AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.btnEng3AddModel = New System.Windows.Forms.Button()
        Me.btnEng3AddMfg = New System.Windows.Forms.Button()
        Me.cbEng3Model = New System.Windows.Forms.ComboBox()
        Me.cbEng3Mfg = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.btnEng4DeleteItem = New System.Windows.Forms.Button()
        Me.btnEng4EditItem = New System.Windows.Forms.Button()
        Me.btnEng4AddItem = New System.Windows.Forms.Button()
        Me.Eng4DetailListView = New gListviewControl.gListView()
        Me.edEng4HourMeter = New System.Windows.Forms.TextBox()
        Me.edEng4SerialNum = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.imgEng4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader108 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader110 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader109 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader()
        Me.btnEng4AddCycles = New System.Windows.Forms.Button()
        Me.edEng4TotalCycles = New System.Windows.Forms.TextBox()
        Me.edEng4AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.btnEng4AddHours = New System.Windows.Forms.Button()
        Me.edEng4TotalHours = New System.Windows.Forms.TextBox()
        Me.edEng4AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.btnEng4AddModel = New System.Windows.Forms.Button()
        Me.btnEng4AddMfg = New System.Windows.Forms.Button()
        Me.cbEng4Model = New System.Windows.Forms.ComboBox()
        Me.cbEng4Mfg = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.btnProp1DeleteItem = New System.Windows.Forms.Button()
        Me.btnProp1EditItem = New System.Windows.Forms.Button()
        Me.btnProp1AddItem = New System.Windows.Forms.Button()
        Me.Prop1DetailListView = New gListviewControl.gListView()
        Me.edProp1HourMeter = New System.Windows.Forms.TextBox()
        Me.edProp1SerialNum = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.imgProp1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader111 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader113 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader112 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader63 = New System.Windows.Forms.ColumnHeader()
        Me.btnProp1AddCycles = New System.Windows.Forms.Button()
        Me.edProp1TotalCycles = New System.Windows.Forms.TextBox()
        Me.edProp1AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.btnProp1AddHours = New System.Windows.Forms.Button()
        Me.edProp1TotalHours = New System.Windows.Forms.TextBox()
        Me.edProp1AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.btnProp1AddModel = New System.Windows.Forms.Button()
        Me.btnProp1AddMfg = New System.Windows.Forms.Button()
        Me.cbProp1Model = New System.Windows.Forms.ComboBox()
        Me.cbProp1Mfg = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.btnProp2DeleteItem = New System.Windows.Forms.Button()
        Me.btnProp2EditItem = New System.Windows.Forms.Button()
        Me.btnProp2AddItem = New System.Windows.Forms.Button()
        Me.Prop2DetailListView = New gListviewControl.gListView()
        Me.edProp2HourMeter = New System.Windows.Forms.TextBox()
        Me.edProp2SerialNum = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.imgProp2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader114 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader116 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader115 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader64 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader65 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader66 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader67 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader()
        Me.btnProp2AddCycles = New System.Windows.Forms.Button()
        Me.edProp2TotalCycles = New System.Windows.Forms.TextBox()
        Me.edProp2AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.btnProp2AddHours = New System.Windows.Forms.Button()
        Me.edProp2TotalHours = New System.Windows.Forms.TextBox()
        Me.edProp2AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.btnProp2AddModel = New System.Windows.Forms.Button()
        Me.btnProp2AddMfg = New System.Windows.Forms.Button()
        Me.cbProp2Model = New System.Windows.Forms.ComboBox()
        Me.cbProp2Mfg = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.btnProp3DeleteItem = New System.Windows.Forms.Button()
        Me.btnProp3EditItem = New System.Windows.Forms.Button()
        Me.btnProp3AddItem = New System.Windows.Forms.Button()
        Me.Prop3DetailListView = New gListviewControl.gListView()
        Me.edProp3HourMeter = New System.Windows.Forms.TextBox()
        Me.edProp3SerialNum = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.imgProp3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader117 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader119 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader118 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader72 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader73 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader74 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader75 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader76 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader77 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader78 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader79 = New System.Windows.Forms.ColumnHeader()
        Me.btnProp3AddCycles = New System.Windows.Forms.Button()
        Me.edProp3TotalCycles = New System.Windows.Forms.TextBox()
        Me.edProp3AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.btnProp3AddHours = New System.Windows.Forms.Button()
        Me.edProp3TotalHours = New System.Windows.Forms.TextBox()
        Me.edProp3AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.btnProp3AddModel = New System.Windows.Forms.Button()
        Me.btnProp3AddMfg = New System.Windows.Forms.Button()
        Me.cbProp3Model = New System.Windows.Forms.ComboBox()
        Me.cbProp3Mfg = New System.Windows.Forms.ComboBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.btnProp4DeleteItem = New System.Windows.Forms.Button()
        Me.btnProp4EditItem = New System.Windows.Forms.Button()
        Me.btnProp4AddItem = New System.Windows.Forms.Button()
        Me.Prop4DetailListView = New gListviewControl.gListView()
        Me.edProp4HourMeter = New System.Windows.Forms.TextBox()
        Me.edProp4SerialNum = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.imgProp4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader120 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader122 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader121 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader80 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader81 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader82 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader83 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader84 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader85 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader86 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader87 = New System.Windows.Forms.ColumnHeader()
        Me.btnProp4AddCycles = New System.Windows.Forms.Button()
        Me.edProp4TotalCycles = New System.Windows.Forms.TextBox()
        Me.edProp4AvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.btnProp4AddHours = New System.Windows.Forms.Button()
        Me.edProp4TotalHours = New System.Windows.Forms.TextBox()
        Me.edProp4AvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.btnProp4AddModel = New System.Windows.Forms.Button()
        Me.btnProp4AddMfg = New System.Windows.Forms.Button()
        Me.cbProp4Model = New System.Windows.Forms.ComboBox()
        Me.cbProp4Mfg = New System.Windows.Forms.ComboBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.btnAPUDeleteItem = New System.Windows.Forms.Button()
        Me.btnAPUEditItem = New System.Windows.Forms.Button()
        Me.btnAPUAddItem = New System.Windows.Forms.Button()
        Me.APUDetailListView = New gListviewControl.gListView()
        Me.edAPUHourMeter = New System.Windows.Forms.TextBox()
        Me.edAPUSerialNum = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.imgAPU = New System.Windows.Forms.PictureBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.ColumnHeader123 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader125 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader124 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader88 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader89 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader90 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader91 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader92 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader93 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader94 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader95 = New System.Windows.Forms.ColumnHeader()
        Me.btnAPUAddCycles = New System.Windows.Forms.Button()
        Me.edAPUTotalCycles = New System.Windows.Forms.TextBox()
        Me.edAPUAvgCyclesDay = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.btnAPUAddHours = New System.Windows.Forms.Button()
        Me.edAPUTotalHours = New System.Windows.Forms.TextBox()
        Me.edAPUAvgHoursDay = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.btnAPUAddModel = New System.Windows.Forms.Button()
        Me.btnAPUAddMfg = New System.Windows.Forms.Button()
        Me.cbAPUModel = New System.Windows.Forms.ComboBox()
        Me.cbAPUMfg = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.QuickDueListView = New System.Windows.Forms.ListView()
        Me.numQuickDueListDaysForecast = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnDetailQuickDuePrint = New System.Windows.Forms.Button()
        Me.btnDetailQuickDueWorkCard = New System.Windows.Forms.Button()
        Me.btnDetailQuickDueRefresh = New System.Windows.Forms.Button()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader126 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.edCustomerEmail = New System.Windows.Forms.TextBox()
        Me.edCustomerFax = New System.Windows.Forms.TextBox()
        Me.edCustomerState = New System.Windows.Forms.TextBox()
        Me.edCustomerCompany = New System.Windows.Forms.TextBox()
        Me.edCustomerAddr1 = New System.Windows.Forms.TextBox()
        Me.edCustomerNotes = New System.Windows.Forms.TextBox()
        Me.edCustomerZip = New System.Windows.Forms.TextBox()
        Me.edCustomerPhone = New System.Windows.Forms.TextBox()
        Me.edCustomerCity = New System.Windows.Forms.TextBox()
        Me.edCustomerCountry = New System.Windows.Forms.TextBox()
        Me.edCustomerAddr2 = New System.Windows.Forms.TextBox()
        Me.edCustomerName = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ConnectDatabaseDlg = New System.Windows.Forms.OpenFileDialog()
        Me.ErrAircraftMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.AppStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.AppToolStripStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DetailPageContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextPasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextInsertNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextInsertCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextComponentCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextRemoveToShelfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OsSkin1 = New SkinSoft.OSSkin.OSSkin(Me.components)
        Me.AppLoadedTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AppExpiredTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ZalvoNiaMenuStrip.SuspendLayout()
        Me.ZalvoNiaMainTabCtl.SuspendLayout()
        Me.AircraftListTabPage.SuspendLayout()
        Me.PanelNoDBSelected.SuspendLayout()
        Me.AircraftSelectToolStrip.SuspendLayout()
        Me.PanelDBOpen.SuspendLayout()
        Me.DetailTabPage.SuspendLayout()
        CType(Me.imgLockStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailPageToolStrip.SuspendLayout()
        Me.AircraftViewsTabCtl.SuspendLayout()
        Me.TabViewAircraftViewTabPage.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.DetailAirframeTabPage.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AirframeGroupBox2.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.AirframeGroupBox3.SuspendLayout()
        Me.AirframeGroupBox1.SuspendLayout()
        CType(Me.imgAirframe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailEng1TabPage.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.imgEng1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailEng2TabPage.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.imgEng2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailEng3TabPage.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.imgEng3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailEng4TabPage.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.imgEng4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailProp1TabPage.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.imgProp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailProp2TabPage.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.imgProp2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailProp3TabPage.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.imgProp3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailProp4TabPage.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        CType(Me.imgProp4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailAPUTabPage.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        CType(Me.imgAPU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DueListAircraftViewTabPage.SuspendLayout()
        CType(Me.numQuickDueListDaysForecast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomerAircraftViewTabPage.SuspendLayout()
        CType(Me.numPropCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEngineCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrAircraftMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AppStatusStrip.SuspendLayout()
        Me.DetailPageContextMenuStrip.SuspendLayout()
        CType(Me.OsSkin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMoveUpToolStripMenuItem
        '
        Me.ContextMoveUpToolStripMenuItem.Name = "ContextMoveUpToolStripMenuItem"
        Me.ContextMoveUpToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextMoveUpToolStripMenuItem.Text = "Move &Up"
        Me.ContextMoveUpToolStripMenuItem.ToolTipText = "Move the selected item up"
        '
        'ContextMoveDownToolStripMenuItem
        '
        Me.ContextMoveDownToolStripMenuItem.Name = "ContextMoveDownToolStripMenuItem"
        Me.ContextMoveDownToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ContextMoveDownToolStripMenuItem.Text = "Move Do&wn"
        Me.ContextMoveDownToolStripMenuItem.ToolTipText = "Move the selected item down"
        '
        'ZalvoNiaMenuStrip
        '
        ' Mono registers a shortcut key only for an item added with its key already set.
        Me.RefreshToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ZalvoNiaMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.UtilitiesToolStripMenuItem, Me.HelpToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.NetworkConnectionToolStripMenuItem, Me.LoggedInUserToolStripMenuItem, Me.FleetReporterToolStripMenuItem})
        Me.ZalvoNiaMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.ZalvoNiaMenuStrip.Name = "ZalvoNiaMenuStrip"
        Me.ZalvoNiaMenuStrip.Size = New System.Drawing.Size(959, 28)
        Me.ZalvoNiaMenuStrip.TabIndex = 2
        Me.ZalvoNiaMenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenDBToolStripMenuItem, Me.toolStripSeparator, Me.PrintToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 24)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Enabled = False
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.NewToolStripMenuItem.Text = "&New Aircraft..."
        '
        'OpenDBToolStripMenuItem
        '
        Me.OpenDBToolStripMenuItem.Name = "OpenDBToolStripMenuItem"
        Me.OpenDBToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.OpenDBToolStripMenuItem.Text = "&Open ZalvoNia Database..."
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(252, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.PrintToolStripMenuItem.Text = "&Print..."
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ManageUsersToolStripMenuItem, Me.DatabaseUtilitiesToolStripMenuItem, Me.ImportZalvoNiaFilesToolStripMenuItem, Me.ToolStripSeparator6, Me.ImportZalvoNia2xFilesToolStripMenuItem, Me.ExportAircraftDetailsToolStripMenuItem, Me.ToolStripSeparator10, Me.SetNetworkPathToolStripMenuItem, Me.ResetWindowLocationsToolStripMenuItem, Me.ToolStripSeparator1, Me.RegisterThisProductToolStripMenuItem, Me.SelectSkinToolStripMenuItem, Me.AlwaysGrantExclusiveUseToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 24)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        '
        'ManageUsersToolStripMenuItem
        '
        Me.ManageUsersToolStripMenuItem.Name = "ManageUsersToolStripMenuItem"
        Me.ManageUsersToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ManageUsersToolStripMenuItem.Text = "&Manage Users..."
        '
        'DatabaseUtilitiesToolStripMenuItem
        '
        Me.DatabaseUtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupDatabaseToolStripMenuItem, Me.RestoreDatabaseToolStripMenuItem, Me.ToolStripSeparator2, Me.CompactDatabaseToolStripMenuItem})
        Me.DatabaseUtilitiesToolStripMenuItem.Name = "DatabaseUtilitiesToolStripMenuItem"
        Me.DatabaseUtilitiesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.DatabaseUtilitiesToolStripMenuItem.Text = "&Database Utilities"
        '
        'BackupDatabaseToolStripMenuItem
        '
        Me.BackupDatabaseToolStripMenuItem.Name = "BackupDatabaseToolStripMenuItem"
        Me.BackupDatabaseToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.BackupDatabaseToolStripMenuItem.Text = "&Backup Database..."
        '
        'RestoreDatabaseToolStripMenuItem
        '
        Me.RestoreDatabaseToolStripMenuItem.Name = "RestoreDatabaseToolStripMenuItem"
        Me.RestoreDatabaseToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.RestoreDatabaseToolStripMenuItem.Text = "&Restore Database..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(182, 6)
        '
        'CompactDatabaseToolStripMenuItem
        '
        Me.CompactDatabaseToolStripMenuItem.Name = "CompactDatabaseToolStripMenuItem"
        Me.CompactDatabaseToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CompactDatabaseToolStripMenuItem.Text = "&Compact Database..."
        '
        'ImportZalvoNiaFilesToolStripMenuItem
        '
        Me.ImportZalvoNiaFilesToolStripMenuItem.Name = "ImportZalvoNiaFilesToolStripMenuItem"
        Me.ImportZalvoNiaFilesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ImportZalvoNiaFilesToolStripMenuItem.Text = "&Import ZalvoNia Files..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(226, 6)
        '
        'ImportZalvoNia2xFilesToolStripMenuItem
        '
        Me.ImportZalvoNia2xFilesToolStripMenuItem.Name = "ImportZalvoNia2xFilesToolStripMenuItem"
        Me.ImportZalvoNia2xFilesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ImportZalvoNia2xFilesToolStripMenuItem.Text = "Import ZalvoNia &2.x Files..."
        '
        'ExportAircraftDetailsToolStripMenuItem
        '
        Me.ExportAircraftDetailsToolStripMenuItem.Name = "ExportAircraftDetailsToolStripMenuItem"
        Me.ExportAircraftDetailsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExportAircraftDetailsToolStripMenuItem.Text = "&Export Aircraft Details..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(226, 6)
        '
        'SetNetworkPathToolStripMenuItem
        '
        Me.SetNetworkPathToolStripMenuItem.Name = "SetNetworkPathToolStripMenuItem"
        Me.SetNetworkPathToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SetNetworkPathToolStripMenuItem.Text = "Set &Network Path..."
        '
        'ResetWindowLocationsToolStripMenuItem
        '
        Me.ResetWindowLocationsToolStripMenuItem.Name = "ResetWindowLocationsToolStripMenuItem"
        Me.ResetWindowLocationsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ResetWindowLocationsToolStripMenuItem.Text = "Reset &Window Locations"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(226, 6)
        '
        'RegisterThisProductToolStripMenuItem
        '
        Me.RegisterThisProductToolStripMenuItem.Name = "RegisterThisProductToolStripMenuItem"
        Me.RegisterThisProductToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.RegisterThisProductToolStripMenuItem.Text = "&Register This Product..."
        '
        'SelectSkinToolStripMenuItem
        '
        Me.SelectSkinToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbXPBlue, Me.tbXPOlive, Me.tbXPMetallic, Me.tbXPRoyale, Me.tbOffice2007Blue, Me.tbOffice2007Black, Me.tbVistaAeroClassic, Me.tbOSXAqua, Me.tbOSXBrushed, Me.tbOSXMetallic})
        Me.SelectSkinToolStripMenuItem.Name = "SelectSkinToolStripMenuItem"
        Me.SelectSkinToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SelectSkinToolStripMenuItem.Text = "Select &Skin"
        '
        'tbXPBlue
        '
        Me.tbXPBlue.Name = "tbXPBlue"
        Me.tbXPBlue.Size = New System.Drawing.Size(163, 22)
        Me.tbXPBlue.Tag = "1"
        Me.tbXPBlue.Text = "XP Blue"
        '
        'tbXPOlive
        '
        Me.tbXPOlive.Name = "tbXPOlive"
        Me.tbXPOlive.Size = New System.Drawing.Size(163, 22)
        Me.tbXPOlive.Tag = "2"
        Me.tbXPOlive.Text = "XP Olive"
        '
        'tbXPMetallic
        '
        Me.tbXPMetallic.Name = "tbXPMetallic"
        Me.tbXPMetallic.Size = New System.Drawing.Size(163, 22)
        Me.tbXPMetallic.Tag = "3"
        Me.tbXPMetallic.Text = "XP Metallic"
        '
        'tbXPRoyale
        '
        Me.tbXPRoyale.Name = "tbXPRoyale"
        Me.tbXPRoyale.Size = New System.Drawing.Size(163, 22)
        Me.tbXPRoyale.Tag = "4"
        Me.tbXPRoyale.Text = "XP Royale"
        '
        'tbOffice2007Blue
        '
        Me.tbOffice2007Blue.Name = "tbOffice2007Blue"
        Me.tbOffice2007Blue.Size = New System.Drawing.Size(163, 22)
        Me.tbOffice2007Blue.Tag = "5"
        Me.tbOffice2007Blue.Text = "Office 2007 Blue"
        '
        'tbOffice2007Black
        '
        Me.tbOffice2007Black.Name = "tbOffice2007Black"
        Me.tbOffice2007Black.Size = New System.Drawing.Size(163, 22)
        Me.tbOffice2007Black.Tag = "6"
        Me.tbOffice2007Black.Text = "Office 2007 Black"
        '
        'tbVistaAeroClassic
        '
        Me.tbVistaAeroClassic.Name = "tbVistaAeroClassic"
        Me.tbVistaAeroClassic.Size = New System.Drawing.Size(163, 22)
        Me.tbVistaAeroClassic.Tag = "7"
        Me.tbVistaAeroClassic.Text = "Vista Aero Classic"
        '
        'tbxpOliveskin
        '
        Me.tbxpOliveskin.Name = "tbxpOliveskin"
        Me.tbxpOliveskin.Size = New System.Drawing.Size(163, 22)
        Me.tbxpOliveskin.Text = "XP Olive"
        '
        'tbOSXAqua
        '
        Me.tbOSXAqua.Name = "tbOSXAqua"
    End Sub
    Friend WithEvents btnEng1AddItem As System.Windows.Forms.Button
    Friend WithEvents btnEng2AddItem As System.Windows.Forms.Button
    Friend WithEvents edEng2SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents imgEng2 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEng2AddCycles As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents btnEng2AddHours As System.Windows.Forms.Button
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents btnEng2AddModel As System.Windows.Forms.Button
    Friend WithEvents btnEng2AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbEng2Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbEng2Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents btnEng3AddItem As System.Windows.Forms.Button
    Friend WithEvents edEng3SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents imgEng3 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEng3AddCycles As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents btnEng3AddHours As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents btnEng3AddModel As System.Windows.Forms.Button
    Friend WithEvents btnEng3AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbEng3Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbEng3Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents btnEng4AddItem As System.Windows.Forms.Button
    Friend WithEvents edEng4SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents imgEng4 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEng4AddCycles As System.Windows.Forms.Button
    Friend WithEvents edEng4AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents btnEng4AddHours As System.Windows.Forms.Button
    Friend WithEvents edEng4AvgHoursDay As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents btnEng4AddModel As System.Windows.Forms.Button
    Friend WithEvents btnEng4AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbEng4Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbEng4Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents btnProp1AddItem As System.Windows.Forms.Button
    Friend WithEvents edProp1SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents imgProp1 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnProp1AddCycles As System.Windows.Forms.Button
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents btnProp1AddHours As System.Windows.Forms.Button
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents btnProp1AddModel As System.Windows.Forms.Button
    Friend WithEvents btnProp1AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbProp1Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbProp1Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents btnProp2AddItem As System.Windows.Forms.Button
    Friend WithEvents edProp2SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents imgProp2 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnProp2AddCycles As System.Windows.Forms.Button
    Friend WithEvents edProp2AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents btnProp2AddHours As System.Windows.Forms.Button
    Friend WithEvents edProp2AvgHoursDay As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents btnProp2AddModel As System.Windows.Forms.Button
    Friend WithEvents btnProp2AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbProp2Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbProp2Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents btnProp3AddItem As System.Windows.Forms.Button
    Friend WithEvents edProp3SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents imgProp3 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnProp3AddCycles As System.Windows.Forms.Button
    Friend WithEvents edProp3AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents btnProp3AddHours As System.Windows.Forms.Button
    Friend WithEvents edProp3AvgHoursDay As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents btnProp3AddModel As System.Windows.Forms.Button
    Friend WithEvents btnProp3AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbProp3Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbProp3Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents btnProp4AddItem As System.Windows.Forms.Button
    Friend WithEvents edProp4SerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents imgProp4 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader83 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader84 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnProp4AddCycles As System.Windows.Forms.Button
    Friend WithEvents edProp4AvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents btnProp4AddHours As System.Windows.Forms.Button
    Friend WithEvents edProp4AvgHoursDay As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents btnProp4AddModel As System.Windows.Forms.Button
    Friend WithEvents btnProp4AddMfg As System.Windows.Forms.Button
    Friend WithEvents cbProp4Model As System.Windows.Forms.ComboBox
    Friend WithEvents cbProp4Mfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents btnAPUAddItem As System.Windows.Forms.Button
    Friend WithEvents edAPUSerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader88 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader89 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader91 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader92 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader93 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader94 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader95 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAPUAddCycles As System.Windows.Forms.Button
    Friend WithEvents edAPUAvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents btnAPUAddHours As System.Windows.Forms.Button
    Friend WithEvents edAPUAvgHoursDay As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents btnAPUAddModel As System.Windows.Forms.Button
    Friend WithEvents btnAPUAddMfg As System.Windows.Forms.Button
    Friend WithEvents ContextMoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMoveDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
