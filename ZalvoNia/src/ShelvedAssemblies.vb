' Lists the assembly items stored on a shelf for the selected aircraft and moves chosen ones back
' onto an engine, propeller or APU position. On load, the form labels nine radio buttons with the
' aircraft's position names and fills the header fields from SelectedComponent. It then lists the
' shelf items whose tail number and tab match those fields. The checked radio button sets a target
' tab number from 2 to 10, which the restore handler shares: it restores each selected row by the
' component ID stored in its Tag, can write the header values back to the aircraft, reloads the
' list and refreshes the matching tab on the main window. A separate XML path reads a shelf file
' into ACComponent objects filtered by tab number.
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Timers
Imports System.IO
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class ShelvedAssemblies
    ''' <summary>
    ''' Backing value for TabNumber; it decides which shelf items RefreshAssemblyList shows, and it
    ''' stays 0 unless a caller sets it before the form loads.
    ''' </summary>
    Private m_nTabNumber As Integer = 0
    ''' <summary>
    ''' Target position for a restore, kept equal to the label index of the checked radio button (2
    ''' = first engine through 10 = APU).
    ''' </summary>
    Private m_nRestoreToTabNum As Integer = 0
    ''' <summary>
    ''' Created on load because RefreshAssemblyList clears it on every refresh.
    ''' </summary>
    Private m_ComponentsList As ArrayList
    Private m_AircraftComponent As ACComponent
    ''' <summary>
    ''' Filled by LoadShelfItemsList and filtered by LoadShelvedItems; LoadShelvedItems empties it
    ''' before each read.
    ''' </summary>
    Private m_ShelfAssemblyList As ArrayList
    ''' <summary>
    ''' Position names copied from the aircraft's Tab2Text to Tab10Text, in the same order as the
    ''' tab numbers 2 to 10.
    ''' </summary>
    Private m_sEng1TabText As String
    Private m_sEng2TabText As String
    Private m_sEng3TabText As String
    Private m_sEng4TabText As String
    Private m_sProp1TabText As String
    Private m_sProp2TabText As String
    Private m_sProp3TabText As String
    Private m_sProp4TabText As String
    Private m_sAPUTabText As String
    ''' <summary>
    ''' Persists form settings under the application's registry key, using the form's name as the
    ''' sub key.
    ''' </summary>
    Private FormSettings As FormSettingStore
    Private m_selectedComponent As ShelfComponent

    Public Property SelectedComponent() As ShelfComponent
        Get
            Return m_selectedComponent
        End Get
        Set(ByVal value As ShelfComponent)
            m_selectedComponent = value
        End Set
    End Property

    Public Property TabNumber() As Integer
        Get
            Return m_nTabNumber
        End Get
        Set(ByVal nValue As Integer)
            m_nTabNumber = nValue
        End Set
    End Property

    ''' <summary>
    ''' Any error while saving settings is swallowed, so a failed save never stops the form from
    ''' closing.
    ''' </summary>
    Private Sub ShelvedAssemblies_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            FormSettings.SaveSettings(Me)
        Catch
        End Try
    End Sub
    Private Sub ShelvedAssemblies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Settings are applied first, so saved size and position take effect before the fields are
        ' filled.
        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Me.Name)
        FormSettings.ApplySettings(Me)

        ' Load only warns here and then continues; SetAircraftHeaderInfo below reads this
        ' property.
        If SelectedComponent Is Nothing Then
            MessageBox.Show("SelectedComponent value not set when calling ShelvedAssemblies_Load!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'Load Engine, Prop, APU names
        Dim a_aircraft As Aircraft = ZalvoNia.m_SelectedAircraft
        ' The selected aircraft is reloaded from the primary database by its ID before its tab
        ' labels are read, so the radio buttons show the stored position names.
        a_aircraft.FindAircraftInPrimaryDB(a_aircraft.AircraftID, a_aircraft)

        m_sEng1TabText = a_aircraft.Tab2Text
        m_sEng2TabText = a_aircraft.Tab3Text
        m_sEng3TabText = a_aircraft.Tab4Text
        m_sEng4TabText = a_aircraft.Tab5Text
        m_sProp1TabText = a_aircraft.Tab6Text
        m_sProp2TabText = a_aircraft.Tab7Text
        m_sProp3TabText = a_aircraft.Tab8Text
        m_sProp4TabText = a_aircraft.Tab9Text
        m_sAPUTabText = a_aircraft.Tab10Text

        radioEng1.Text = m_sEng1TabText
        radioEng2.Text = m_sEng2TabText
        radioEng3.Text = m_sEng3TabText
        radioEng4.Text = m_sEng4TabText
        radioProp1.Text = m_sProp1TabText
        radioProp2.Text = m_sProp2TabText
        radioProp3.Text = m_sProp3TabText
        radioProp4.Text = m_sProp4TabText
        radioAPU.Text = m_sAPUTabText

        ' Attaches the tooltip or help text shown for each control.
        AssemblyHelp.SetHelpString(checkRestoreHeaderInfo, "Restore header details for assembly")
        AssemblyHelp.SetHelpString(btnClearSelection, "Unselect all items in the list")
        AssemblyHelp.SetHelpString(btnSelectAll, "Select all items in the list")
        AssemblyHelp.SetHelpString(edLastKnownPosition, "Tab # this assembly was last found on")
        AssemblyHelp.SetHelpString(checkLeaveCopyOnShelf, "Copy of items will remain on shelf even after restore")


        ' The header fields must be filled before RefreshAssemblyList, because its filter reads
        ' edTailNum and edLastKnownPosition.
        Call SetAircraftHeaderInfo()
        ' Must exist before RefreshAssemblyList runs, because that method clears it.
        m_ComponentsList = New ArrayList
        m_AircraftComponent = New ACComponent
        ' Setting Checked from code does not raise Click, so the matching target tab is assigned
        ' by hand on the next line to keep the two in step.
        radioEng1.Checked = True
        m_nRestoreToTabNum = 2 'default to eng1
        Call RefreshAssemblyList()
        ' Restore stays disabled until the list selection handler sees at least one selected row.
        btnRestore.Enabled = False
    End Sub
    ''' <summary>
    ''' Copies the identity, manufacturer, model and usage of the selected assembly into the header
    ''' text boxes that the list filter and the header write-back use.
    ''' </summary>
    Private Sub SetAircraftHeaderInfo()
        ' Because this flag is set to True, the block below always runs.
        Dim bIsRemoteSession As Boolean = True

        If bIsRemoteSession Then
            edTailNum.Text = SelectedComponent.TailNum
            edSerialNum.Text = SelectedComponent.AssemblySerialNum
            edManufacturer.Text = SelectedComponent.AssemblyMfg
            edModel.Text = SelectedComponent.AssemblyModel
            ' Hours and cycles are shown with one decimal and group separators, so 1234.56 hours
            ' appears as "1,234.6". The restore handler parses this shown text back.
            edTotalHours.Text = String.Format("{0:N1}", SelectedComponent.AssemblyHours)
            edTotalCycles.Text = String.Format("{0:N1}", SelectedComponent.AssemblyCycles)
            edLastKnownPosition.Text = SelectedComponent.TabNumber
        End If

        ' Replaces the value set above: the position field ends up showing the form's TabNumber
        ' property, not the component's.
        edLastKnownPosition.Text = TabNumber.ToString
    End Sub
    ''' <summary>
    ''' Rebuilds the list from LoadAssemblyItems. It keeps only the items whose tail number exactly
    ''' equals edTailNum and whose TabNumber equals the numeric value of edLastKnownPosition.
    ''' </summary>
    Private Sub RefreshAssemblyList()
        ShelvedAssemblyListView.Items.Clear()
        m_ComponentsList.Clear()
        Me.Cursor = Cursors.WaitCursor

        Dim bHighlightRow As Boolean = False

        ' Reloads the whole shelf collection on every refresh, so the list reflects any restore
        ' just done.
        Dim componentItems As ShelfComponentCollection = ShelfComponentCollection.LoadAssemblyItems()

        Dim i As Integer = 1

        For Each item As ShelfComponent In componentItems
            If item.TailNum.Equals(edTailNum.Text) Then
                ' CInt requires the position field to hold numeric text; SetAircraftHeaderInfo
                ' fills it from an Integer.
                If item.TabNumber.Equals(CInt(edLastKnownPosition.Text)) Then
                    ' The first column is the running row number as text, starting at 1, so the
                    ' third matching item shows "3".
                    Dim listItem As ListViewItem = Me.ShelvedAssemblyListView.Items.Add(String.Format(CStr(i), "0000"))
                    listItem.SubItems.Add(item.Desc)
                    listItem.SubItems.Add(CStr(item.ItemType))
                    listItem.SubItems.Add(item.ATA)
                    listItem.SubItems.Add(item.Location)
                    listItem.SubItems.Add(item.AssyPartNum)
                    listItem.SubItems.Add(item.SerialNum)
                    listItem.SubItems.Add(item.Notes)
                    ' The component ID kept in Tag is the key that btnRestore_Click passes to
                    ' RestoreAssemblyItemFromShelf.
                    listItem.Tag = item.ComponentID
                    i = i + 1
                End If
            End If
        Next

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Me.Cursor = Cursors.WaitCursor

        For Each listItem As ListViewItem In ShelvedAssemblyListView.Items
            listItem.Selected = True
        Next

        Me.Cursor = Cursors.Default
        ShelvedAssemblyListView.Focus()
    End Sub
    Private Sub btnClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelection.Click
        Me.Cursor = Cursors.WaitCursor

        For Each listItem As ListViewItem In ShelvedAssemblyListView.Items
            listItem.Selected = False
        Next

        Me.Cursor = Cursors.Default
        ShelvedAssemblyListView.Focus()

        ' Restore is disabled directly as well, since no row remains selected.
        btnRestore.Enabled = False
    End Sub
    ''' <summary>
    ''' One handler serves all nine position buttons. It clears every button and checks only the
    ''' sender, so exactly one stays checked even when the buttons are not in a single group
    ''' container.
    ''' </summary>
    Private Sub ShelvedAssemblies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        radioEng1.Click, radioEng2.Click, radioEng3.Click, radioEng4.Click, _
        radioProp1.Click, radioProp2.Click, radioProp3.Click, radioProp4.Click, radioAPU.Click
        radioEng1.Checked = False
        radioEng2.Checked = False
        radioEng3.Checked = False
        radioEng4.Checked = False
        radioProp1.Checked = False
        radioProp2.Checked = False
        radioProp3.Checked = False
        radioProp4.Checked = False
        radioAPU.Checked = False
        DirectCast(sender, RadioButton).Checked = True
        ' Maps the checked button to its tab number. For example, clicking radioProp1 gives 6, the
        ' same index as the Tab6Text label it shows.
        If radioEng1.Checked Then
            m_nRestoreToTabNum = 2
        ElseIf radioEng2.Checked Then
            m_nRestoreToTabNum = 3
        ElseIf radioEng3.Checked Then
            m_nRestoreToTabNum = 4
        ElseIf radioEng4.Checked Then
            m_nRestoreToTabNum = 5
        ElseIf radioProp1.Checked Then
            m_nRestoreToTabNum = 6
        ElseIf radioProp2.Checked Then
            m_nRestoreToTabNum = 7
        ElseIf radioProp3.Checked Then
            m_nRestoreToTabNum = 8
        ElseIf radioProp4.Checked Then
            m_nRestoreToTabNum = 9
        ElseIf radioAPU.Checked Then
            m_nRestoreToTabNum = 10
        End If
    End Sub
    ''' <summary>
    ''' Restore is available only while at least one row is selected.
    ''' </summary>
    Private Sub ShelvedAssemblyListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShelvedAssemblyListView.SelectedIndexChanged
        If ShelvedAssemblyListView.SelectedIndices.Count = 0 Then
            btnRestore.Enabled = False
        Else
            btnRestore.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Restores every selected row to the chosen position, then updates the main window's dirty
    ''' state, optionally the aircraft header, this list and the target tab.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Dim bChangesMade As Boolean = False
        Dim dAssemblyHours As Double = 0
        Dim dAssemblyCycles As Double = 0
        Dim nCount As Integer
        Dim sManufacturer As String = ""
        Dim sModel As String = ""
        Dim sSuppressColumnData As String = ""

        Dim selectedItems As ListView.SelectedListViewItemCollection = Me.ShelvedAssemblyListView.SelectedItems()

        ' Returns early so nothing changes and no count message appears when no row is selected.
        If selectedItems.Count = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        nCount = 0

        For Each listItem As ListViewItem In selectedItems
            ' Update to db - with the new values.
            Dim Component As New ACComponent
            If Component.RestoreAssemblyItemFromShelf(CInt(listItem.Tag), ZalvoNia.m_nSelectedAircraftID, _
                                                      m_nRestoreToTabNum, checkLeaveCopyOnShelf.Checked) = False Then
                ' A failure is reported for that row and the loop moves on to the remaining rows.
                MessageBox.Show("Error restoring aircraft item to aircraft.", "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                bChangesMade = True
            End If
            ' Incremented for each selected row processed; this is the number shown in the closing
            ' message.
            nCount = nCount + 1
        Next
        Me.Cursor = Cursors.Default

        ' The main window is marked changed and its title updated only if at least one restore
        ' succeeded.
        If bChangesMade Then
            ZalvoNia.m_bRecordChanged = True
            ZalvoNia.SetTitleBarText(True)
        End If

        ' The header write-back needs both the checkbox and at least one successful restore. Hours
        ' and cycles are parsed from the one-decimal text, so a value shown as "1,234.6" is saved
        ' as 1234.6.
        If checkRestoreHeaderInfo.Checked And bChangesMade Then

            'Update Aircraft hours into database (record it!)
            Dim Aircraft As New Aircraft
            Aircraft.UpdateAircraftHeaderInfo(ZalvoNia.m_nSelectedAircraftID, m_nRestoreToTabNum, edSerialNum.Text, CDbl(edTotalHours.Text), CDbl(edTotalCycles.Text), edManufacturer.Text, edModel.Text)
        End If
        
        ' Reloads the shelf list so it shows the shelf state after the restore.
        Call RefreshAssemblyList()

        'Refresh the appropriate tab that has been restored to...
        Select Case m_nRestoreToTabNum
            Case 2
                ZalvoNia.RefreshEng1DetailListView(0)
            Case 3
                ZalvoNia.RefreshEng2DetailListView(0)
            Case 4
                ZalvoNia.RefreshEng3DetailListView(0)
            Case 5
                ZalvoNia.RefreshEng4DetailListView(0)
            Case 6
                ZalvoNia.RefreshProp1DetailListView(0)
            Case 7
                ZalvoNia.RefreshProp2DetailListView(0)
            Case 8
                ZalvoNia.RefreshProp3DetailListView(0)
            Case 9
                ZalvoNia.RefreshProp4DetailListView(0)
            Case 10
                ZalvoNia.RefreshAPUDetailListView(0)
        End Select

        MessageBox.Show(nCount & " assembly item(s) restored.", "Restored", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Reads the shelf XML file and adds to componentsArray the items on tab nTabNumber, or every
    ''' item when nTabNumber is -1. Returns False if the file is absent or malformed, and True
    ''' otherwise.
    ''' </summary>
    Private Function LoadShelvedItems(ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer) As Boolean
        Dim shelfReader As XmlReader
        Dim tempFileNamePath As String = String.Empty

        'Read ShelvedItems.xml to get items for now...
        LoadShelvedItems = True

        ' Remote sessions use the per-user local application data folder; other sessions share one
        ' file under the common application data folder.
        If Support.IsRemoteSession() Then
            tempFileNamePath = Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ShelvedAssemblyItems.xml")
        Else
            tempFileNamePath = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ShelvedAssemblyItems.xml")
        End If

        ' A missing file returns False before anything is cleared or added.
        If My.Computer.FileSystem.FileExists(tempFileNamePath) = False Then
            Return False
        End If

        shelfReader = XmlReader.Create(tempFileNamePath)
        ' Cleared before parsing so items from an earlier call are not counted twice.
        m_ShelfAssemblyList.Clear()

        Try
            While (shelfReader.Read())
                Me.Cursor = Cursors.WaitCursor
                ' Each Components element hands the reader to LoadShelfItemsList, which consumes
                ' the records that follow before the loop continues.
                If shelfReader.NodeType = XmlNodeType.Element And shelfReader.Name = "Components" Then
                    LoadShelfItemsList(shelfReader)
                End If
                Me.Cursor = Cursors.Default
            End While
        Catch xmlReadEx As XmlException
            ' A malformed file reports the parser's line number and sets the result to False. The
            ' filter loop below still runs over whatever was parsed before the error.
            MessageBox.Show("Line # " & xmlReadEx.LineNumber & ControlChars.NewLine & _
                            xmlReadEx.Message, "Shelf File Read Error", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            LoadShelvedItems = False
        Finally
            ' The reader is closed whether parsing succeeded or failed.
            shelfReader.Close()
        End Try

        Dim componentItem As ACComponent

        For i As Integer = 0 To m_ShelfAssemblyList.Count - 1
            componentItem = CType(m_ShelfAssemblyList.Item(i), ACComponent)
            ' A tab number of -1 acts as "all tabs"; any other value keeps only exact matches.
            If componentItem.TabNumber = nTabNumber Then
                componentsArray.Add(componentItem)
            ElseIf nTabNumber = -1 Then
                componentsArray.Add(componentItem)
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds one ACComponent per record by walking forward through the elements in a fixed order,
    ''' and appends each to m_ShelfAssemblyList. The loop ends when no further ID element follows.
    ''' </summary>
    Public Sub LoadShelfItemsList(ByVal myReader As System.Xml.XmlReader)
        Dim item As String
        Dim m_ShelfComponent As ACComponent

        While myReader.ReadToFollowing("ID")
            item = myReader.ReadString

            ' ReadToFollowing only moves forward, so each record must list its elements in this
            ' exact order. An element out of place is found only further on, possibly inside the
            ' next record, and the fields in between read as empty.
            myReader.ReadToFollowing("TabNumber")
            Dim sTabNum As String = myReader.ReadString
            myReader.ReadToFollowing("ItemIndex")
            Dim sItemIndex = myReader.ReadString()

            'Item (new d100 stuff)
            myReader.ReadToFollowing("ItemType")
            Dim sItemType = myReader.ReadString
            myReader.ReadToFollowing("Description")
            Dim sDesc = myReader.ReadString
            myReader.ReadToFollowing("AssyPartNum")
            Dim sAssyPartNum = myReader.ReadString
            myReader.ReadToFollowing("SerialNum")
            Dim sSerialNum = myReader.ReadString
            myReader.ReadToFollowing("ATA")
            Dim sATA = myReader.ReadString
            myReader.ReadToFollowing("Location")
            Dim sLocation = myReader.ReadString
            myReader.ReadToFollowing("TrackBy")
            Dim sTrackBy = myReader.ReadString
            myReader.ReadToFollowing("AccumUsage")
            Dim sAccumUsage = myReader.ReadString
            myReader.ReadToFollowing("SinceNewHours")
            Dim sSinceNewHours = myReader.ReadString
            myReader.ReadToFollowing("SinceOHHours")
            Dim sSinceOHHours = myReader.ReadString
            myReader.ReadToFollowing("InstalledAtHours")
            Dim sAtInstallHours = myReader.ReadString
            myReader.ReadToFollowing("TOPAtInstall")
            Dim sTopAtInstall = myReader.ReadString
            myReader.ReadToFollowing("LifeOfPart")
            Dim sLifeOfPart = myReader.ReadString
            myReader.ReadToFollowing("ProjectedDate")
            Dim sProjectedDate = myReader.ReadString
            myReader.ReadToFollowing("DueDate")
            Dim sDueDate = myReader.ReadString
            myReader.ReadToFollowing("CompliedViaReplacement")
            Dim sCompliedViaReplacement = myReader.ReadString
            myReader.ReadToFollowing("CompliedViaOH")
            Dim sCompliedViaOH = myReader.ReadString
            myReader.ReadToFollowing("DateInstalled")
            Dim sDateInstalled = myReader.ReadString
            myReader.ReadToFollowing("Notes")
            Dim sNotes = myReader.ReadString
            myReader.ReadToFollowing("TaskNotes")
            Dim sTaskNotes = myReader.ReadString
            myReader.ReadToFollowing("IsShelved")
            Dim sIsShelved = myReader.ReadString
            myReader.ReadToFollowing("IsAssemblyItem")
            Dim sIsAssemblyItem = myReader.ReadString
            myReader.ReadToFollowing("IsFlightStatusItem")
            Dim sIsFSItem = myReader.ReadString
            myReader.ReadToFollowing("IsOnConditionItem")
            Dim sIsOnConditionItem = myReader.ReadString

            'SignOff info
            myReader.ReadToFollowing("EnteredBy")
            Dim sEnteredBy = myReader.ReadString
            myReader.ReadToFollowing("EnteredOn")
            Dim saEnteredOn = myReader.ReadString
            myReader.ReadToFollowing("SignOffBy")
            Dim sSignOffBy = myReader.ReadString
            myReader.ReadToFollowing("SignOffCertNum")
            Dim sSignOffCertNum = myReader.ReadString
            myReader.ReadToFollowing("SignOffDate")
            Dim sSignOffDate = myReader.ReadString

            'Highlight Item
            myReader.ReadToFollowing("HighlightItem")
            Dim sHighLightItem = myReader.ReadString

            myReader.ReadToFollowing("AssemblySerialNum")
            Dim sAssemblySerialNum = myReader.ReadString
            myReader.ReadToFollowing("AssemblyMfg")
            Dim sAssemblyMfg = myReader.ReadString
            myReader.ReadToFollowing("AssemblyModel")
            Dim sAssemblyModel = myReader.ReadString
            myReader.ReadToFollowing("AssemblyHours")
            Dim sAssemblyHours = myReader.ReadString
            myReader.ReadToFollowing("AssemblyCycles")
            Dim sAssemblyCycles = myReader.ReadString
            myReader.ReadToFollowing("DocDesc1")
            Dim sDocDesc1 = myReader.ReadString
            myReader.ReadToFollowing("DocName1")
            Dim sDocName1 = myReader.ReadString
            myReader.ReadToFollowing("DocDesc2")
            Dim sDocDesc2 = myReader.ReadString
            myReader.ReadToFollowing("DocName2")
            Dim sDocName2 = myReader.ReadString()
            myReader.ReadToFollowing("DocDesc3")
            Dim sDocDesc3 = myReader.ReadString()
            myReader.ReadToFollowing("DocName3")
            Dim sDocName3 = myReader.ReadString()
            myReader.ReadToFollowing("DocDesc4")
            Dim sDocDesc4 = myReader.ReadString()
            myReader.ReadToFollowing("DocName4")
            Dim sDocName4 = myReader.ReadString()
            myReader.ReadToFollowing("DocDesc5")
            Dim sDocDesc5 = myReader.ReadString()
            myReader.ReadToFollowing("DocName5")
            Dim sDocName5 = myReader.ReadString()
            myReader.ReadToFollowing("IRN")
            Dim sIRN = myReader.ReadString

            ' The aircraft ID comes from the currently selected aircraft, not from the file.
            m_ShelfComponent = New ACComponent()
            m_ShelfComponent.AircraftID = ZalvoNia.m_nSelectedAircraftID
            ' Blank or missing numbers fall back to defaults: 0 for the tab, index and type, and
            ' -1 for TrackBy.
            m_ShelfComponent.TabNumber = Util.NullSafeInteger(sTabNum, 0)
            m_ShelfComponent.ItemIndex = Util.NullSafeInteger(sItemIndex, 0)
            m_ShelfComponent.ItemType = Util.NullSafeInteger(sItemType, 0)
            ' An empty description is shown as a placeholder, not as a blank.
            m_ShelfComponent.Desc = Util.NullSafeString(sDesc, "<No desc specified>")
            m_ShelfComponent.AssyPartNum = Util.NullSafeString(sAssyPartNum, "")
            m_ShelfComponent.SerialNum = Util.NullSafeString(sSerialNum, "")
            m_ShelfComponent.ATA = Util.NullSafeString(sATA, "")
            m_ShelfComponent.Location = Util.NullSafeString(sLocation, "")
            m_ShelfComponent.TrackBy = Util.NullSafeInteger(sTrackBy, -1)
            m_ShelfComponent.AccumUsage = Util.NullSafeString(sAccumUsage, "")
            m_ShelfComponent.SinceNewHours = Util.NullSafeString(sSinceNewHours, "")
            m_ShelfComponent.SinceOHHours = Util.NullSafeString(sSinceOHHours, "")
            m_ShelfComponent.InstalledAtHours = Util.NullSafeString(sAtInstallHours, "")
            m_ShelfComponent.TOPAtInstall = Util.NullSafeString(sTopAtInstall, "")
            m_ShelfComponent.LifeOfPart = Util.NullSafeString(sLifeOfPart, "")
            m_ShelfComponent.ProjectedDate = Util.NullSafeString(sProjectedDate, "")
            m_ShelfComponent.DueDate = Util.NullSafeString(sDueDate, "")
            m_ShelfComponent.CompliedViaReplacement = Util.NullSafeBoolean(sCompliedViaReplacement)
            m_ShelfComponent.CompliedViaOH = Util.NullSafeBoolean(sCompliedViaOH)
            m_ShelfComponent.DateInstalled = Util.NullSafeString(sDateInstalled, "")
            m_ShelfComponent.Notes = Util.NullSafeString(sNotes, "")
            m_ShelfComponent.TaskNotes = Util.NullSafeString(sTaskNotes, "")
            ' Both flags are set to False whatever the file holds; IsShelved and IsAssemblyItem
            ' are read above but not applied.
            m_ShelfComponent.IsShelved = False
            m_ShelfComponent.IsAssemblyItem = False
            m_ShelfComponent.IsFlightStatusItem = Util.NullSafeBoolean(sIsFSItem)
            m_ShelfComponent.IsOnConditionItem = Util.NullSafeBoolean(sIsOnConditionItem)

            ' SignOff Info
            m_ShelfComponent.EnteredBy = Util.NullSafeString(sEnteredBy, "")
            ' CDate is applied directly, so an empty or unparsable EnteredOn value raises an
            ' exception.
            m_ShelfComponent.EnteredOn = CDate(saEnteredOn)
            m_ShelfComponent.SignOffBy = Util.NullSafeString(sSignOffBy, "")
            m_ShelfComponent.SignOffDate = Util.NullSafeString(sSignOffDate, "")
            m_ShelfComponent.HighLightItem = Util.NullSafeBoolean(sHighLightItem)

            ' Assembly Info
            m_ShelfComponent.AssemblySerialNum = Util.NullSafeString(sAssemblySerialNum, "")
            m_ShelfComponent.AssemblyMfg = Util.NullSafeString(sAssemblyMfg, "")
            m_ShelfComponent.AssemblyModel = Util.NullSafeString(sAssemblyModel, "")
            ' Missing assembly hours or cycles default to 0.
            m_ShelfComponent.AssemblyHours = Util.NullSafeDouble(sAssemblyHours, 0)
            m_ShelfComponent.AssemblyCycles = Util.NullSafeDouble(sAssemblyCycles, 0)

            ' If any docs are attached
            m_ShelfComponent.DocDesc1 = Util.NullSafeString(sDocDesc1, "")
            m_ShelfComponent.DocName1 = Util.NullSafeString(sDocName1, "")
            m_ShelfComponent.DocDesc2 = Util.NullSafeString(sDocDesc2, "")
            m_ShelfComponent.DocName2 = Util.NullSafeString(sDocName2, "")
            m_ShelfComponent.DocDesc3 = Util.NullSafeString(sDocDesc3, "")
            m_ShelfComponent.DocName3 = Util.NullSafeString(sDocName3, "")
            m_ShelfComponent.DocDesc4 = Util.NullSafeString(sDocDesc4, "")
            m_ShelfComponent.DocName4 = Util.NullSafeString(sDocName4, "")
            m_ShelfComponent.DocDesc5 = Util.NullSafeString(sDocDesc5, "")
            m_ShelfComponent.DocName5 = Util.NullSafeString(sDocName5, "")

            ' Internal Reference Number - IRN
            m_ShelfComponent.IRN = Util.NullSafeString(sIRN, "")

            ' Appended to the list that LoadShelvedItems then filters by tab number.
            m_ShelfAssemblyList.Add(m_ShelfComponent)
        End While
    End Sub
End Class
