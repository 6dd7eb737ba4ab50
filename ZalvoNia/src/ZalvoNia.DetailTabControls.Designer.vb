Partial Class ZalvoNia
    Inherits System.Windows.Forms.Form

    Friend WithEvents edCustomerCompany As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerNotes As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerZip As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerPhone As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerCity As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerCountry As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents edCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents DetailPageToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAircraftDetailToolStripBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveCloseAircraftDetailToolStripBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportBuilderAircraftDetailToolStripBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents DetailAirframeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailEng1TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailEng2TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailEng3TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailEng4TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailProp1TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailProp2TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailProp3TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailProp4TabPage As System.Windows.Forms.TabPage
    Friend WithEvents DetailAPUTabPage As System.Windows.Forms.TabPage
    Friend WithEvents imgAirframe As System.Windows.Forms.PictureBox
    Friend WithEvents edAirframeHourMeter As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeSerialNum As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents AirframeGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents edAirframeTotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeAvgCyclesDay As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents AirframeGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents edAirframeTotalHours As System.Windows.Forms.TextBox
End Class
