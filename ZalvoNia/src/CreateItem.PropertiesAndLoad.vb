' Backs the add/edit item dialog. The caller sets Mode, TabNumber and, for edits, ComponentInfo
' before the form loads. The Load handler restores saved window settings and sets up the controls.
' In edit mode it reloads the component and fills the fields, with SetInitialValues choosing the
' fields by item type and tracking type. RefreshDocumentsListView then fills the attached-document
' list from up to five slots. FormClosing saves the window settings through the same store that
' Load creates.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class CreateItem
    Inherits System.Windows.Forms.Form

    Public Property TotalHours() As Double
        Get
            Return m_dTotalHours
        End Get
        Set(ByVal value As Double)
            m_dTotalHours = value
        End Set
    End Property

    Public Property TotalCycles() As Double
        Get
            Return m_dTotalCycles
        End Get
        Set(ByVal value As Double)
            m_dTotalCycles = value
        End Set
    End Property

    Public Property TotalRIN() As Double
        Get
            Return m_dTotalRIN
        End Get
        Set(ByVal value As Double)
            m_dTotalRIN = value
        End Set
    End Property

    Public Property TotalLandings() As Double
        Get
            Return m_dTotalLandings
        End Get
        Set(ByVal value As Double)
            m_dTotalLandings = value
        End Set
    End Property

    Public Property ItemIndex() As Integer
        Get
            Return m_ItemIndex
        End Get
        Set(ByVal value As Integer)
            m_ItemIndex = value
        End Set
    End Property

    Public Property ListItemCount() As Integer
        Get
            Return m_ListItemCount
        End Get
        Set(ByVal value As Integer)
            m_ListItemCount = value
        End Set
    End Property

    ''' <summary>
    ''' K_MODE_ADD gives an empty add form. Any other value is treated as an edit of ComponentInfo.
    ''' </summary>
    Public Property Mode() As _Mode
        Get
            Return m_Mode
        End Get
        Set(ByVal value As _Mode)
            m_Mode = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load whenever Mode is not K_MODE_ADD, because Load reads its ComponentID
    ''' and fills the fields from it.
    ''' </summary>
    Public Property ComponentInfo() As ACComponent
        Get
            Return m_ComponentInfo
        End Get
        Set(ByVal value As ACComponent)
            m_ComponentInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Only the value 1 lets the RIN and Landings tracking choices be selected. Any other value,
    ''' such as 2, disables them.
    ''' </summary>
    Public Property TabNumber() As Integer
        Get
            Return m_nTabNumber
        End Get
        Set(ByVal value As Integer)
            m_nTabNumber = value
        End Set
    End Property

    Private Sub CreateItem_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' FormSettings is created in the Load handler, so closing depends on Load having run
        ' first.
        FormSettings.SaveSettings(Me)
    End Sub

    Private Sub CreateItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The store is keyed by a fixed registry-style path plus the form's name. ApplySettings
        ' restores whatever was saved on the previous close.
        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Me.Name)
        FormSettings.ApplySettings(Me)
        ' RefreshDocumentsListView disposes and reloads this object, so it has to exist before
        ' that call at the end of Load.
        m_DocumentItems = New AddItemDocument
        ' Defaults to the first item type. In edit mode the component's own type replaces it
        ' further down.
        cbItemType.SelectedIndex = 0
        If TabNumber = 1 Then
            radioRIN.Enabled = True
            radioLandings.Enabled = True
        Else
            radioRIN.Enabled = False
            radioLandings.Enabled = False
        End If

        ' Falls back to "System" when no user name is set.
        edModifiedBy.Text = m_sUserName
        If String.IsNullOrEmpty(edModifiedBy.Text) Then
            edModifiedBy.Text = "System"
        End If
        If String.IsNullOrEmpty(edCreatedOn.Text) Then
            edCreatedOn.Text = Now().Date.ToShortDateString
        End If
        ' Runs whatever the check above found, so in add mode the created-on field always shows
        ' today's date.
        edCreatedOn.Text = Now().ToShortDateString
        '####### V2.3 Add more tooltip text
        ItemHelp.SetHelpString(btnCompGen_Comply, "C/W via Replacement or OH.  Click again to undo compliance")
        ItemHelp.SetHelpString(edCompGen_TOPAtInstall, "Time On Part prior to installation on this aircraft")
        ItemHelp.SetHelpString(radioCompGen_Replaced, "C/W via Replacement")
        ItemHelp.SetHelpString(radioCompGen_OH, "C/W via Overhaul")
        ItemHelp.SetHelpString(checkOnConditionItem, "Replace item when it's condition indicates replacement required")
        ItemHelp.SetHelpString(checkFlightStatusItem, "Item will appear on Flight Status report. Used for ramp check, etc.")
        ItemHelp.SetHelpString(checkHilightItem, "Item will be high-lighted on screen to make it easier to locate")
        ItemHelp.SetHelpString(btnCompGen_EditLifeOfPart, "Unlock the Life of Part field for changing")
        ItemHelp.SetHelpString(DocumentsListView, "Drag and drop files to include in the document library")
        ItemHelp.SetHelpString(staticAssocDocuments, "Drag and drop files to include in the document library")
        ItemHelp.SetHelpString(lblIRN, "IRN - Inspection Reference Number")
        '####### END V2.3 Add more tooltip text
        edAccumUsage.ReadOnly = True
        If Mode = _Mode.K_MODE_ADD Then
            Me.Text = "Add Item"
            ' A new item starts with zero usage, formatted to one decimal, e.g. "0.0".
            edAccumUsage.Text = String.Format("{0:N1}", 0)
            ' A new item has no compliance method recorded, so the since-overhaul value stays
            ' locked.
            edCompGen_SinceOH.ReadOnly = True
        Else
            Me.Text = "Edit Item"
            ' Reloads the stored record by its ID into the same object, so the fields show saved
            ' values rather than whatever the caller's copy held.
            ComponentInfo.FindComponent(ComponentInfo.ComponentID, ComponentInfo)
            cbItemType.Text = ComponentInfo.ItemTypeStrVal(ComponentInfo.ItemType)
            edItemDesc.Text = ComponentInfo.Desc
            edAssyPartNum.Text = ComponentInfo.AssyPartNum
            edSerialNum.Text = ComponentInfo.SerialNum
            edATA.Text = ComponentInfo.ATA
            edInsRefNum.Text = ComponentInfo.IRN
            edLocation.Text = ComponentInfo.Location
            edTaskNotes.Text = ComponentInfo.TaskNotes
            edNotes.Text = ComponentInfo.Notes
            If String.IsNullOrEmpty(ComponentInfo.EnteredBy) Then
                edModifiedBy.Text = "System"
            Else
                edModifiedBy.Text = ComponentInfo.EnteredBy
            End If
            If String.IsNullOrEmpty(ComponentInfo.EnteredOn.ToShortDateString) Then
                edCreatedOn.Text = Now().Date.ToShortDateString
            Else
                edCreatedOn.Text = ComponentInfo.EnteredOn.ToShortDateString
            End If
            checkOnConditionItem.Checked = ComponentInfo.IsOnConditionItem
            checkFlightStatusItem.Checked = ComponentInfo.IsFlightStatusItem
            ' Usage is shown to one decimal place; for example, 1234.56 displays as "1,234.6" in
            ' an en-US culture.
            edAccumUsage.Text = String.Format("{0:N1}", NullSafeDouble(ComponentInfo.AccumUsage, 0))
            checkHilightItem.Checked = ComponentInfo.HighLightItem
            ' Picks the radio button matching the stored tracking type. An unrecognised value
            ' shows a warning and leaves every radio as it was.
            If ComponentInfo.TrackBy = TrackType.K_TRACK_HOURS Then
                radioHours.Checked = True
            ElseIf ComponentInfo.TrackBy = TrackType.K_TRACK_CYCLES Then
                radioCycles.Checked = True
            ElseIf ComponentInfo.TrackBy = TrackType.K_TRACK_RIN Then
                radioRIN.Checked = True
            ElseIf ComponentInfo.TrackBy = TrackType.K_TRACK_DATE_ONLY Then
                radioDateOnly.Checked = True
            ElseIf ComponentInfo.TrackBy = TrackType.K_TRACK_LANDINGS Then
                radioLandings.Checked = True
            Else
                MsgBox("Unknown tracking method: " + ComponentInfo.TrackBy.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            End If
            ' Runs after the tracking radio is set, so the fields it fills match the tracking type
            ' just selected.
            SetInitialValues(ComponentInfo)
            ' OH takes precedence when both flags are set. Either flag enables both compliance
            ' radios; only OH also unlocks the since-overhaul field. With neither flag, both
            ' radios are disabled and the field is locked.
            If ComponentInfo.CompliedViaOH = True Then
                radioCompGen_OH.Enabled = True
                radioCompGen_Replaced.Enabled = True
                radioCompGen_OH.Checked = True
                edCompGen_SinceOH.ReadOnly = False
            ElseIf ComponentInfo.CompliedViaReplacement = True Then
                radioCompGen_OH.Enabled = True
                radioCompGen_Replaced.Enabled = True
                radioCompGen_Replaced.Checked = True
                radioCompGen_OH.Checked = False
            Else
                radioCompGen_OH.Enabled = False
                radioCompGen_Replaced.Enabled = False
                edCompGen_SinceOH.ReadOnly = True
            End If
        End If
        ' Life of part and interval are locked in both modes after all values have been loaded.
        edCompGen_LOP.ReadOnly = True
        edCompDate_LOP.ReadOnly = True
        edItemGen_Interval.ReadOnly = True
        RefreshDocumentsListView()
        edItemDesc.Focus()
        Me.Cursor = Cursors.Default
        ' Set only after every field has been filled, so it marks that Load has finished.
        m_bLoaded = True
    End Sub

    ''' <summary>
    ''' Fills the tab fields for one component. COMPONENT items use the CompGen fields for counted
    ''' tracking (hours, cycles, RIN, landings) and the CompDate fields for date-only tracking.
    ''' ASSY, PSU, LLP and APU_ITEM use the ItemGen and ItemDate fields. Any other item type leaves
    ''' every field untouched.
    ''' </summary>
    Private Sub SetInitialValues(ByVal compItem As ACComponent)
        If compItem.ItemType = ItemType.COMPONENT Then
            Select Case compItem.TrackBy
                Case TrackType.K_TRACK_HOURS, TrackType.K_TRACK_CYCLES, TrackType.K_TRACK_RIN, TrackType.K_TRACK_LANDINGS
                    edCompGen_SinceNew.Text = String.Format("{0:N1}", NullSafeDouble(compItem.SinceNewHours, 0))
                    edCompGen_SinceOH.Text = String.Format("{0:N1}", NullSafeDouble(compItem.SinceOHHours, 0))
                    edCompGen_InstallTime.Text = String.Format("{0:N1}", NullSafeDouble(compItem.InstalledAtHours, 0))
                    edCompGen_TOPAtInstall.Text = String.Format("{0:N1}", NullSafeDouble(compItem.TOPAtInstall, 0))
                    edCompGen_LOP.Text = String.Format("{0:N1}", NullSafeDouble(compItem.LifeOfPart, 0))
                    ' A due date that cannot be converted leaves the date box blank instead of
                    ' stopping the load.
                    Try
                        dtCompGen_DueDate.Text = CDate(compItem.DueDate).ToShortDateString
                    Catch ex As Exception
                        dtCompGen_DueDate.Text = ""
                    End Try
                Case TrackType.K_TRACK_DATE_ONLY
                    edCompDate_SinceNew.Text = String.Format("{0:N1}", NullSafeDouble(compItem.SinceNewHours, 0))
                    edCompDate_SinceOH.Text = String.Format("{0:N1}", NullSafeDouble(compItem.SinceOHHours, 0))
                    edCompDate_LOP.Text = String.Format("{0:N1}", NullSafeDouble(compItem.LifeOfPart, 0))
                    Try
                        ' For date-only tracking, InstalledAtHours holds the install date. If
                        ' assigning it to the text fails, the box is cleared.
                        dtCompDate_InstalledDate.Text = compItem.InstalledAtHours
                    Catch ex As Exception
                        dtCompDate_InstalledDate.Text = ""
                    End Try
                    Try
                        dtCompDate_DueDate.Text = compItem.DueDate
                    Catch ex As Exception
                        dtCompDate_DueDate.Text = ""
                    End Try
            End Select
        End If
        ' Uses Or rather than OrElse, so all four comparisons are evaluated; each reads only
        ' ItemType, so the result is the same.
        If compItem.ItemType = ItemType.ASSY Or compItem.ItemType = ItemType.PSU Or compItem.ItemType = ItemType.LLP Or compItem.ItemType = ItemType.APU_ITEM Then
            Dim nextDue As Double = 0.0
            Select Case compItem.TrackBy
                Case TrackType.K_TRACK_HOURS, TrackType.K_TRACK_CYCLES, TrackType.K_TRACK_RIN, TrackType.K_TRACK_LANDINGS
                    edItemGen_InstalledCW.Text = String.Format("{0:N1}", NullSafeDouble(compItem.InstalledAtHours, 0))
                    edItemGen_Interval.Text = String.Format("{0:N1}", NullSafeDouble(compItem.LifeOfPart, 0))
                    ' The next due value is the install point plus the interval. For example,
                    ' installed at 1500.0 with a 500.0 interval gives a next due of 2000.0.
                    nextDue = NullSafeDouble(compItem.InstalledAtHours, 0) + NullSafeDouble(compItem.LifeOfPart, 0)
                    edItemGen_NextDue.Text = String.Format("{0:N1}", nextDue)
                    Try
                        dtItemGen_DueDate.Text = compItem.ProjectedDate
                    Catch ex As Exception
                        dtItemGen_DueDate.Text = ""
                    End Try
                Case TrackType.K_TRACK_DATE_ONLY
                    Try
                        dtItemDate_DateCW.Text = compItem.InstalledAtHours
                    Catch ex As Exception
                        dtItemDate_DateCW.Text = ""
                    End Try
                    Try
                        dtItemDate_DueDate.Text = compItem.ProjectedDate
                    Catch ex As Exception
                        dtItemDate_DueDate.Text = ""
                    End Try
                    ' For date-only items, LifeOfPart is the interval in days and is assigned
                    ' without number formatting.
                    edItemDate_IntervalDays.Text = compItem.LifeOfPart
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch. It clears the rows, disposes the current document holder,
    ''' then reloads it through LoadComponentDocuments before reading its five description/name
    ''' slots.
    ''' </summary>
    Private Sub RefreshDocumentsListView()
        DocumentsListView.Items.Clear()
        m_DocumentItems.Dispose()
        LoadComponentDocuments()
        Dim item As ListViewItem = Nothing
        ' A slot is listed only when both its description and its file name are non-empty. The
        ' description fills the first column and the file name the sub-item.
        If String.IsNullOrEmpty(m_DocumentItems.DocDesc1) = False And _
            String.IsNullOrEmpty(m_DocumentItems.DocName1) = False Then
            item = DocumentsListView.Items.Add(m_DocumentItems.DocDesc1)
            item.SubItems.Add(m_DocumentItems.DocName1)
        End If
        If String.IsNullOrEmpty(m_DocumentItems.DocDesc2) = False And _
                            String.IsNullOrEmpty(m_DocumentItems.DocName2) = False Then
            item = DocumentsListView.Items.Add(m_DocumentItems.DocDesc2)
            item.SubItems.Add(m_DocumentItems.DocName2)
        End If
        If String.IsNullOrEmpty(m_DocumentItems.DocDesc3) = False And _
                            String.IsNullOrEmpty(m_DocumentItems.DocName3) = False Then
            item = DocumentsListView.Items.Add(m_DocumentItems.DocDesc3)
            item.SubItems.Add(m_DocumentItems.DocName3)
        End If
        If String.IsNullOrEmpty(m_DocumentItems.DocDesc4) = False And _
                            String.IsNullOrEmpty(m_DocumentItems.DocName4) = False Then
            item = DocumentsListView.Items.Add(m_DocumentItems.DocDesc4)
            item.SubItems.Add(m_DocumentItems.DocName4)
        End If
        If String.IsNullOrEmpty(m_DocumentItems.DocDesc5) = False And _
                            String.IsNullOrEmpty(m_DocumentItems.DocName5) = False Then
            item = DocumentsListView.Items.Add(m_DocumentItems.DocDesc5)
            item.SubItems.Add(m_DocumentItems.DocName5)
        End If
        ' When any rows exist, the first row is selected so that Delete and Open have a target.
        ' With no rows, both buttons are disabled.
        If DocumentsListView.Items.Count > 0 Then
            DocumentsListView.Items(0).Selected = True
            btnDeleteDocument.Enabled = True
            btnOpenDocument.Enabled = True
        Else
            btnDeleteDocument.Enabled = False
            btnOpenDocument.Enabled = False
        End If
        ' Adding documents is blocked once five rows are shown, matching the five slots the holder
        ' provides.
        If DocumentsListView.Items.Count >= 5 Then
            btnBrowseDocuments.Enabled = False
        Else
            btnBrowseDocuments.Enabled = True
        End If
    End Sub

End Class
