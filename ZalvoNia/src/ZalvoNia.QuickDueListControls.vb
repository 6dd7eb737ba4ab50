' Holds the form's controls for the airframe tab, the quick due list, the menus, tool tips and
' error display as `Friend WithEvents` fields of a partial `Form` class. Because each field is
' `WithEvents`, any method in the class that lists `Handles field.Event` is hooked to whatever
' object the field currently holds. Assigning a new object to a field moves those handlers to it.
Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form


#Region " Airframe Tab "

    ''' <summary>
    ''' `Text` is a `String`, so any arithmetic with the average hours per day has to parse it
    ''' first.
    ''' </summary>
    Friend WithEvents edAirframeAvgHoursDay As System.Windows.Forms.TextBox

#End Region '   Airframe Tab

#Region " Quick Due List "

  ''' <summary>
  ''' These labels, headers and separators have numbered names that say nothing about their role, so
  ''' find their use by what is assigned to them.
  ''' </summary>
  Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents AirframeGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' A `ColumnHeader` appears only once it is added to a `ListView`'s `Columns` collection. Its
    ''' position there sets which `SubItems` index it titles: the first header labels index 0, the
    ''' item text itself.
    ''' </summary>
    Friend WithEvents ItemNumberHeader As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
  Friend WithEvents edLastUpdatedOn As System.Windows.Forms.TextBox
  ''' <summary>
  ''' `Value` is a `Decimal` held between `Minimum` and `Maximum`, so converting it to a whole day
  ''' count needs an explicit conversion.
  ''' </summary>
  Friend WithEvents numQuickDueListDaysForecast As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents btnDetailQuickDuePrint As System.Windows.Forms.Button
  Friend WithEvents btnDetailQuickDueRefresh As System.Windows.Forms.Button
  Friend WithEvents btnDetailQuickDueWorkCard As System.Windows.Forms.Button
  ''' <summary>
  ''' Rows added here must carry as many subitems as the columns they fill. Subitems beyond the
  ''' column count are not shown.
  ''' </summary>
  Friend WithEvents QuickDueListView As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' `Friend` access lets other code in the same assembly read or replace these menu items.
    ''' Replacing one rebinds its `Click` handlers to the new item.
    ''' </summary>
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAnItemToShelfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShelvedItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAirframeAddItem As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents RegisterThisProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveAnAssemblyToShelfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShelvedAssembliesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents EditDropdownListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbAirframeMfg As System.Windows.Forms.ComboBox
    Friend WithEvents cbAirframeModel As System.Windows.Forms.ComboBox
    Friend WithEvents ManageUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Two panels are declared side by side. Which one is visible is up to the code that sets their
    ''' `Visible` properties.
    ''' </summary>
    Friend WithEvents PanelNoDBSelected As System.Windows.Forms.Panel
    Friend WithEvents PanelDBOpen As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnAirframeAddMfg As System.Windows.Forms.Button
    Friend WithEvents btnAirframeAddModel As System.Windows.Forms.Button
    ''' <summary>
    ''' A single `ToolTip` component can give hover text to many controls through `SetToolTip`, one
    ''' call per control.
    ''' </summary>
    Friend WithEvents AirframeToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LoggedInUserAircraftToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LoggedInUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportZalvoNiaFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailPageToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ReleaseNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An `ErrorProvider` shows an icon beside a control after `SetError` is called with message
    ''' text. The icon stays until `SetError` is called for that control again.
    ''' </summary>
    Friend WithEvents ErrAircraftMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents RestoreDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


#End Region

End Class
