''' <summary>
''' Options form for the application and the selected aircraft, with a settings tree that switches
''' pages of TabControl2. Alert days and the aircraft-list refresh interval live in My.Settings,
''' exclusive use is read from and written to the AppInfo table over OleDb, and security is switched
''' through ManageUsers. The Manage Tabs page edits the caption and preview image of ten detail tabs
''' (airframe, four engines, four props, APU) of the aircraft in SelectedAircraft. Options_Load
''' reads everything into the fields and controls and sets m_bIsLoaded last; after that, each label
''' or image edit updates the main ZalvoNia form and saves through SaveTabItems. Callers must set
''' SelectedAircraft before the form loads.
''' </summary>
Public Class AppOptions

    ''' <summary>
    ''' Sentinel strings stored in the image path properties in place of a file path, and compared
    ''' with the image combo box text; "(default)" means the embedded bitmap for that slot and
    ''' "(none)" means no preview.
    ''' </summary>
    Private Const K_IMG_PATH_NONE As String = "(none)"
    Private Const K_IMG_PATH_DEFAULT As String = "(default)"
    Private Const K_IMG_PATH_BROWSE As String = "Browse..."
    ''' <summary>
    ''' Query text for GetExclusiveUse, which is the only method that sets or reads it.
    ''' </summary>
    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Backing field for SelectedAircraft; LoadTabItems reads it directly and SaveTabItems reads it
    ''' through the property, and neither checks it for Nothing.
    ''' </summary>
    Private m_SelectedAircraft As Aircraft = Nothing

    ''' <summary>
    ''' Stays False until Options_Load has filled the fields and text boxes; SaveTabItems does
    ''' nothing while it is False, so the TextChanged events raised by the load itself do not write
    ''' to the database.
    ''' </summary>
    Private m_bIsLoaded As Boolean = False

    Public Property SelectedAircraft() As Aircraft
        Get
            Return m_SelectedAircraft
        End Get
        Set(ByVal value As Aircraft)
            m_SelectedAircraft = value
        End Set
    End Property

    ''' <summary>
    ''' Zero until GetAlertDays copies My.Settings.AlertDays in during Options_Load.
    ''' </summary>
    Private m_nAlertDays As Integer = 0
    ''' <summary>
    ''' Set by GetExclusiveUse from the AppInfo row, or by the Yes and No buttons just before
    ''' SaveExclusiveUse writes it.
    ''' </summary>
    Private m_bExclusiveUse As Boolean = False
    ''' <summary>
    ''' Captions for the ten detail tabs in tab order; LoadTabItems and every TextChanged handler
    ''' replace an empty caption with a fixed name such as "Eng1", so after loading none of them is
    ''' empty.
    ''' </summary>
    Private m_sAirframeLabel As String
    Private m_sEng1Label As String
    Private m_sEng2Label As String
    Private m_sEng3Label As String
    Private m_sEng4Label As String
    Private m_sProp1Label As String
    Private m_sProp2Label As String
    Private m_sProp3Label As String
    Private m_sProp4Label As String
    Private m_sAPULabel As String
    ''' <summary>
    ''' Image sources for the same ten tabs; each holds a file path or one of the sentinels above,
    ''' and LoadTabItems turns an empty path into "(default)" for every slot except the APU.
    ''' </summary>
    Private m_sAirframeImagePath As String
    Private m_sEng1ImagePath As String
    Private m_sEng2ImagePath As String
    Private m_sEng3ImagePath As String
    Private m_sEng4ImagePath As String
    Private m_sProp1ImagePath As String
    Private m_sProp2ImagePath As String
    Private m_sProp3ImagePath As String
    Private m_sProp4ImagePath As String
    Private m_sAPUImagePath As String

    ''' <summary>
    ''' The label and image path properties only store the value; setting one neither changes a
    ''' control nor saves, so code that sets them must call SaveTabItems itself when the change
    ''' should persist.
    ''' </summary>
    Public Property AirframeLabel() As String
        Get
            Return m_sAirframeLabel
        End Get
        Set(ByVal value As String)
            m_sAirframeLabel = value
        End Set
    End Property

    Public Property Eng1Label() As String
        Get
            Return m_sEng1Label
        End Get
        Set(ByVal value As String)
            m_sEng1Label = value
        End Set
    End Property

    Public Property Eng2Label() As String
        Get
            Return m_sEng2Label
        End Get
        Set(ByVal value As String)
            m_sEng2Label = value
        End Set
    End Property

    Public Property Eng3Label() As String
        Get
            Return m_sEng3Label
        End Get
        Set(ByVal value As String)
            m_sEng3Label = value
        End Set
    End Property

    Public Property Eng4Label() As String
        Get
            Return m_sEng4Label
        End Get
        Set(ByVal value As String)
            m_sEng4Label = value
        End Set
    End Property

    Public Property Prop1Label() As String
        Get
            Return m_sProp1Label
        End Get
        Set(ByVal value As String)
            m_sProp1Label = value
        End Set
    End Property

    Public Property Prop2Label() As String
        Get
            Return m_sProp2Label
        End Get
        Set(ByVal value As String)
            m_sProp2Label = value
        End Set
    End Property

    Public Property Prop3Label() As String
        Get
            Return m_sProp3Label
        End Get
        Set(ByVal value As String)
            m_sProp3Label = value
        End Set
    End Property

    Public Property Prop4Label() As String
        Get
            Return m_sProp4Label
        End Get
        Set(ByVal value As String)
            m_sProp4Label = value
        End Set
    End Property

    Public Property APULabel() As String
        Get
            Return m_sAPULabel
        End Get
        Set(ByVal value As String)
            m_sAPULabel = value
        End Set
    End Property

    Public Property AirframeImagePath() As String
        Get
            Return m_sAirframeImagePath
        End Get
        Set(ByVal value As String)
            m_sAirframeImagePath = value
        End Set
    End Property

    Public Property Eng1ImagePath() As String
        Get
            Return m_sEng1ImagePath
        End Get
        Set(ByVal value As String)
            m_sEng1ImagePath = value
        End Set
    End Property

    Public Property Eng2ImagePath() As String
        Get
            Return m_sEng2ImagePath
        End Get
        Set(ByVal value As String)
            m_sEng2ImagePath = value
        End Set
    End Property

    Public Property Eng3ImagePath() As String
        Get
            Return m_sEng3ImagePath
        End Get
        Set(ByVal value As String)
            m_sEng3ImagePath = value
        End Set
    End Property

    Public Property Eng4ImagePath() As String
        Get
            Return m_sEng4ImagePath
        End Get
        Set(ByVal value As String)
            m_sEng4ImagePath = value
        End Set
    End Property

    Public Property Prop1ImagePath() As String
        Get
            Return m_sProp1ImagePath
        End Get
        Set(ByVal value As String)
            m_sProp1ImagePath = value
        End Set
    End Property

    Public Property Prop2ImagePath() As String
        Get
            Return m_sProp2ImagePath
        End Get
        Set(ByVal value As String)
            m_sProp2ImagePath = value
        End Set
    End Property

    Public Property Prop3ImagePath() As String
        Get
            Return m_sProp3ImagePath
        End Get
        Set(ByVal value As String)
            m_sProp3ImagePath = value
        End Set
    End Property

    Public Property Prop4ImagePath() As String
        Get
            Return m_sProp4ImagePath
        End Get
        Set(ByVal value As String)
            m_sProp4ImagePath = value
        End Set
    End Property

    Public Property APUImagePath() As String
        Get
            Return m_sAPUImagePath
        End Get
        Set(ByVal value As String)
            m_sAPUImagePath = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the ten captions and image paths into SelectedAircraft, so the open aircraft object
    ''' matches at once, and into a fresh Aircraft that carries only the ID and these values, then
    ''' saves the tab items through that fresh object. The order Tab1 = airframe, Tab2-5 = engines
    ''' 1-4, Tab6-9 = props 1-4, Tab10 = APU must match the mapping in LoadTabItems, or captions
    ''' would move to other tabs on the next load.
    ''' </summary>
    Public Sub SaveTabItems()
        ' Skips the save during Options_Load and for an aircraft whose ID is 0, since Load exits
        ' before setting the flag in that case.
        If (Not m_bIsLoaded) Then Exit Sub
        ' Throws if SelectedAircraft is Nothing; the m_bIsLoaded guard is what keeps this from
        ' running before the form has a loaded aircraft.
        Dim temp As New Aircraft
        temp.AircraftID = SelectedAircraft.AircraftID
        Me.SelectedAircraft.Tab1Image = Me.AirframeImagePath
        Me.SelectedAircraft.Tab2Image = Me.Eng1ImagePath
        Me.SelectedAircraft.Tab3Image = Me.Eng2ImagePath
        Me.SelectedAircraft.Tab4Image = Me.Eng3ImagePath
        Me.SelectedAircraft.Tab5Image = Me.Eng4ImagePath
        Me.SelectedAircraft.Tab6Image = Me.Prop1ImagePath
        Me.SelectedAircraft.Tab7Image = Me.Prop2ImagePath
        Me.SelectedAircraft.Tab8Image = Me.Prop3ImagePath
        Me.SelectedAircraft.Tab9Image = Me.Prop4ImagePath
        Me.SelectedAircraft.Tab10Image = Me.APUImagePath
        Me.SelectedAircraft.Tab1Text = Me.AirframeLabel
        Me.SelectedAircraft.Tab2Text = Me.Eng1Label
        Me.SelectedAircraft.Tab3Text = Me.Eng2Label
        Me.SelectedAircraft.Tab4Text = Me.Eng3Label
        Me.SelectedAircraft.Tab5Text = Me.Eng4Label
        Me.SelectedAircraft.Tab6Text = Me.Prop1Label
        Me.SelectedAircraft.Tab7Text = Me.Prop2Label
        Me.SelectedAircraft.Tab8Text = Me.Prop3Label
        Me.SelectedAircraft.Tab9Text = Me.Prop4Label
        Me.SelectedAircraft.Tab10Text = Me.APULabel
        ' The same values go into temp, which is what SaveAircraftTabItems receives along with the
        ' selected aircraft's ID.
        temp.Tab1Image = Me.AirframeImagePath
        temp.Tab1Text = Me.AirframeLabel
        temp.Tab2Image = Me.Eng1ImagePath
        temp.Tab2Text = Me.Eng1Label
        temp.Tab3Image = Me.Eng2ImagePath
        temp.Tab3Text = Me.Eng2Label
        temp.Tab4Image = Me.Eng3ImagePath
        temp.Tab4Text = Me.Eng3Label
        temp.Tab5Image = Me.Eng4ImagePath
        temp.Tab5Text = Me.Eng4Label
        temp.Tab6Image = Me.Prop1ImagePath
        temp.Tab6Text = Me.Prop1Label
        temp.Tab7Image = Me.Prop2ImagePath
        temp.Tab7Text = Me.Prop2Label
        temp.Tab8Image = Me.Prop3ImagePath
        temp.Tab8Text = Me.Prop3Label
        temp.Tab9Image = Me.Prop4ImagePath
        temp.Tab9Text = Me.Prop4Label
        temp.Tab10Image = Me.APUImagePath
        temp.Tab10Text = Me.APULabel
        ' Marks the main form's record as changed and refreshes its title bar before the save, so
        ' the change shows even though the save itself happens here.
        ZalvoNia.m_bRecordChanged = True
        ZalvoNia.SetTitleBarText(True)
        temp.SaveAircraftTabItems(Me.SelectedAircraft.AircraftID, temp)
    End Sub

    ''' <summary>
    ''' Number of alert days; GetAlertDays and SaveAlertDays move it to and from My.Settings, and
    ''' Options_Load falls back to 7 when the control rejects it.
    ''' </summary>
    Public Property AlertDays() As Integer
        Get
            Return m_nAlertDays
        End Get
        Set(ByVal value As Integer)
            m_nAlertDays = value
        End Set
    End Property

    ''' <summary>
    ''' Exclusive use flag shared by GetExclusiveUse, SaveExclusiveUse and the Yes and No buttons.
    ''' </summary>
    Public Property ExclusiveUse() As Boolean
        Get
            Return m_bExclusiveUse
        End Get
        Set(ByVal value As Boolean)
            m_bExclusiveUse = value
        End Set
    End Property


    ''' <summary>
    ''' Maps a settings tree node, by its Name, to a page of TabControl2; a node with any other name
    ''' leaves the current page as it is.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SettingsTreeView.AfterSelect
        If (SettingsTreeView.SelectedNode.Name.Equals("NodeExclusiveUse")) Then
            TabControl2.SelectedTab = CustomExclusivePage
        ElseIf (SettingsTreeView.SelectedNode.Name.Equals("NodeAlertDays")) Then
            TabControl2.SelectedTab = CustomAlertPage
        ElseIf SettingsTreeView.SelectedNode.Name.Equals("NodeSecurity") Then
            TabControl2.SelectedTab = CustomSecurityPage
        ElseIf SettingsTreeView.SelectedNode.Name.Equals("NodeRefresh") Then
            Me.TabControl2.SelectedTab = Me.RefreshAirframeListPage
        End If
    End Sub

    ''' <summary>
    ''' Loads in this order: tree and first page, alert days, exclusive use, then, only for an
    ''' aircraft with a nonzero ID, the Manage Tabs page and its captions and images. m_bIsLoaded is
    ''' set only at the very end, so every save handler stays inert during the load.
    ''' </summary>
    Private Sub Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SettingsTreeView.ExpandAll()
        SettingsTreeView.Select()
        ' Selecting the first child of the first root node raises AfterSelect, which picks the
        ' matching page of TabControl2 for the opening view.
        Dim selNode As TreeNode = SettingsTreeView.Nodes(0).FirstNode
        SettingsTreeView.SelectedNode = selNode

        GetAlertDays()
        ' Assigning to a NumericUpDown throws when the value is outside its Minimum to Maximum
        ' range; for example a stored value above Maximum is replaced here by 7.
        Try
            Me.numAlertDays.Value = Me.AlertDays
        Catch
            Me.AlertDays = 7
        End Try

        ' Assigns again so that the control shows the fallback value of 7 after the Catch.
        Me.numAlertDays.Value = Me.AlertDays

        ' False means the AppInfo query returned no rows; an exception thrown while opening the
        ' connection or filling the data set is not caught here and leaves the load.
        If Not GetExclusiveUse() Then
            MessageBox.Show("Error retrieving Exclusive Use from database.", _
                                "Warning", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End If

        ' The Manage Tabs page is removed first and added back only for a real aircraft, so it
        ' never appears twice and stays hidden when no aircraft is open.
        If Me.TabControl1.TabPages.Contains(Me.ManageTabsPage) Then
            Me.TabControl1.TabPages.Remove(Me.ManageTabsPage)
        End If
        ' ZalvoNia.m_SelectedAircraft may be Nothing. The Catch gives that case the same outcome as
        ' ID 0: the Manage Tabs page stays hidden, LoadTabItems is skipped and m_bIsLoaded stays
        ' False.
        Try
            If (ZalvoNia.m_SelectedAircraft.AircraftID = 0) Then
                Me.TabControl1.TabPages.Remove(Me.ManageTabsPage)
                Exit Sub
            Else
                Me.TabControl1.TabPages.Add(Me.ManageTabsPage)
            End If
        Catch
            Me.TabControl1.TabPages.Remove(Me.ManageTabsPage)
            Exit Sub
        End Try
        ' LoadTabItems and SaveTabItems use this form's SelectedAircraft, not the
        ' ZalvoNia.m_SelectedAircraft tested above, so the caller must set SelectedAircraft to that
        ' aircraft before the form loads.
        LoadTabItems()
        ' Each assignment raises the box's TextChanged handler, which also renames the matching
        ' tab on the main form; SaveTabItems returns at once because m_bIsLoaded is still False.
        edAirframeLabel.Text = Me.AirframeLabel
        edEng1Label.Text = Me.Eng1Label
        edEng2Label.Text = Me.Eng2Label
        edEng3Label.Text = Me.Eng3Label
        edEng4Label.Text = Me.Eng4Label
        edProp1Label.Text = Me.Prop1Label
        edProp2Label.Text = Me.Prop2Label
        edProp3Label.Text = Me.Prop3Label
        edProp4Label.Text = Me.Prop4Label
        edAPULabel.Text = Me.APULabel

        ' From here on every caption edit and image choice is saved immediately.
        m_bIsLoaded = True
    End Sub

    ''' <summary>
    ''' Reads the ten captions and image paths of the selected aircraft into the properties,
    ''' supplies default captions, and fills the ten preview boxes. An image that cannot be loaded
    ''' falls back to the embedded bitmap for that slot without changing the stored path.
    ''' </summary>
    Private Sub LoadTabItems()
        Dim temp As New Aircraft
        ' LoadTabItems fills the Aircraft passed in as the second argument; the Tab1-Tab10 mapping
        ' below must match SaveTabItems.
        temp.LoadTabItems(Me.m_SelectedAircraft.AircraftID, temp)

        Me.AirframeImagePath = temp.Tab1Image
        Me.Eng1ImagePath = temp.Tab2Image
        Me.Eng2ImagePath = temp.Tab3Image
        Me.Eng3ImagePath = temp.Tab4Image
        Me.Eng4ImagePath = temp.Tab5Image
        Me.Prop1ImagePath = temp.Tab6Image
        Me.Prop2ImagePath = temp.Tab7Image
        Me.Prop3ImagePath = temp.Tab8Image
        Me.Prop4ImagePath = temp.Tab9Image
        Me.APUImagePath = temp.Tab10Image

        Me.AirframeLabel = temp.Tab1Text
        Me.Eng1Label = temp.Tab2Text
        Me.Eng2Label = temp.Tab3Text
        Me.Eng3Label = temp.Tab4Text
        Me.Eng4Label = temp.Tab5Text
        Me.Prop1Label = temp.Tab6Text
        Me.Prop2Label = temp.Tab7Text
        Me.Prop3Label = temp.Tab8Text
        Me.Prop4Label = temp.Tab9Text
        Me.APULabel = temp.Tab10Text

        ' An empty or Nothing caption becomes its fixed name, so a tab with no stored text shows
        ' as "Airframe", "Eng1" and so on, and that name is what a later save writes.
        If String.IsNullOrEmpty(Me.AirframeLabel) Then
            Me.AirframeLabel = "Airframe"
        End If

        If String.IsNullOrEmpty(Me.Eng1Label) Then
            Me.Eng1Label = "Eng1"
        End If
        If String.IsNullOrEmpty(Me.Eng2Label) Then
            Me.Eng2Label = "Eng2"
        End If
        If String.IsNullOrEmpty(Me.Eng3Label) Then
            Me.Eng3Label = "Eng3"
        End If
        If String.IsNullOrEmpty(Me.Eng4Label) Then
            Me.Eng4Label = "Eng4"
        End If

        If String.IsNullOrEmpty(Me.Prop1Label) Then
            Me.Prop1Label = "Prop1"
        End If
        If String.IsNullOrEmpty(Me.Prop2Label) Then
            Me.Prop2Label = "Prop2"
        End If
        If String.IsNullOrEmpty(Me.Prop3Label) Then
            Me.Prop3Label = "Prop3"
        End If
        If String.IsNullOrEmpty(Me.Prop4Label) Then
            Me.Prop4Label = "Prop4"
        End If

        If String.IsNullOrEmpty(Me.APULabel) Then
            Me.APULabel = "APU"
        End If

        ' Each slot goes through the same four cases: "(default)" loads the embedded bitmap,
        ' "(none)" leaves the preview box untouched, any other text is opened as a file, and an
        ' empty path loads the default and records "(default)".
        If (Not String.IsNullOrEmpty(Me.AirframeImagePath)) Then
            If (Me.AirframeImagePath = K_IMG_PATH_DEFAULT) Then
                ' The Bitmap(Type, String) constructor reads a resource embedded in this assembly,
                ' found through the namespace of this form's type; renaming the resource or moving
                ' the form to another namespace breaks these loads.
                Me.imgAirframe.Image = New Bitmap(Me.GetType, "cessna.bmp")
            ElseIf (Me.AirframeImagePath = K_IMG_PATH_NONE) Then
            Else
                ' A missing or unreadable file does not change the stored path; only the preview
                ' falls back to the embedded bitmap, so the user's path is kept for the next save.
                Try
                    Me.imgAirframe.Image = New Bitmap(Me.AirframeImagePath)
                Catch ex As Exception
                    Me.imgAirframe.Image = New Bitmap(Me.GetType, "cessna.bmp")
                End Try
            End If
        Else
            ' Writing the sentinel back means the next SaveTabItems stores "(default)" rather than
            ' an empty path.
            Me.imgAirframe.Image = New Bitmap(Me.GetType, "cessna.bmp")
            Me.AirframeImagePath = K_IMG_PATH_DEFAULT

        End If

        ' The engine and prop slots repeat the airframe logic, each with its own embedded bitmap
        ' name.
        If (Not String.IsNullOrEmpty(Me.Eng1ImagePath)) Then
            If (Me.Eng1ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgEng1.Image = New Bitmap(Me.GetType, "eng1.bmp")
            ElseIf (Me.Eng1ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgEng1.Image = New Bitmap(Me.Eng1ImagePath)
                Catch ex As Exception
                    Me.imgEng1.Image = New Bitmap(Me.GetType, "eng1.bmp")
                End Try
            End If
        Else
            Me.imgEng1.Image = New Bitmap(Me.GetType, "eng1.bmp")
            Me.Eng1ImagePath = K_IMG_PATH_DEFAULT
        End If

        If (Not String.IsNullOrEmpty(Me.Eng2ImagePath)) Then
            If (Me.Eng2ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgEng2.Image = New Bitmap(Me.GetType, "eng2.bmp")
            ElseIf (Me.Eng2ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgEng2.Image = New Bitmap(Me.Eng2ImagePath)
                Catch ex As Exception
                    Me.imgEng2.Image = New Bitmap(Me.GetType, "eng2.bmp")
                End Try
            End If
        Else
            Me.imgEng2.Image = New Bitmap(Me.GetType, "eng2.bmp")
            Me.Eng2ImagePath = K_IMG_PATH_DEFAULT
        End If

        If (Not String.IsNullOrEmpty(Me.Eng3ImagePath)) Then
            If (Me.Eng3ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgEng3.Image = New Bitmap(Me.GetType, "eng3.bmp")
            ElseIf (Me.Eng3ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgEng3.Image = New Bitmap(Me.Eng3ImagePath)
                Catch ex As Exception
                    Me.imgEng3.Image = New Bitmap(Me.GetType, "eng3.bmp")
                End Try
            End If
        Else
            Me.imgEng3.Image = New Bitmap(Me.GetType, "eng3.bmp")
            Me.Eng3ImagePath = K_IMG_PATH_DEFAULT
        End If

        If (Not String.IsNullOrEmpty(Me.Eng4ImagePath)) Then
            If (Me.Eng4ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgEng4.Image = New Bitmap(Me.GetType, "eng4.bmp")
            ElseIf (Me.Eng4ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgEng4.Image = New Bitmap(Me.Eng4ImagePath)
                Catch ex As Exception
                    Me.imgEng4.Image = New Bitmap(Me.GetType, "eng4.bmp")
                End Try
            End If
        Else
            Me.imgEng4.Image = New Bitmap(Me.GetType, "eng4.bmp")
            Me.Eng4ImagePath = K_IMG_PATH_DEFAULT
        End If

        If (Not String.IsNullOrEmpty(Me.Prop1ImagePath)) Then
            If (Me.Prop1ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgProp1.Image = New Bitmap(Me.GetType, "prop1.bmp")
            ElseIf (Me.Prop1ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgProp1.Image = New Bitmap(Me.Prop1ImagePath)
                Catch ex As Exception
                    Me.imgProp1.Image = New Bitmap(Me.GetType, "prop1.bmp")
                End Try
            End If
        Else
            Me.imgProp1.Image = New Bitmap(Me.GetType, "prop1.bmp")
            Me.Prop1ImagePath = K_IMG_PATH_DEFAULT
        End If

        If (Not String.IsNullOrEmpty(Me.Prop2ImagePath)) Then
            If (Me.Prop2ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgProp2.Image = New Bitmap(Me.GetType, "prop2.bmp")
            ElseIf (Me.Prop2ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgProp2.Image = New Bitmap(Me.Prop2ImagePath)
                Catch ex As Exception
                    Me.imgProp2.Image = New Bitmap(Me.GetType, "prop2.bmp")
                End Try
            End If
        Else
            Me.imgProp2.Image = New Bitmap(Me.GetType, "prop2.bmp")
            Me.Prop2ImagePath = K_IMG_PATH_DEFAULT
        End If

        If (Not String.IsNullOrEmpty(Me.Prop3ImagePath)) Then
            If (Me.Prop3ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgProp3.Image = New Bitmap(Me.GetType, "prop3.bmp")
            ElseIf (Me.Prop3ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgProp3.Image = New Bitmap(Me.Prop3ImagePath)
                Catch ex As Exception
                    Me.imgProp3.Image = New Bitmap(Me.GetType, "prop3.bmp")
                End Try
            End If
        Else
            Me.imgProp3.Image = New Bitmap(Me.GetType, "prop3.bmp")
            Me.Prop3ImagePath = K_IMG_PATH_DEFAULT
        End If


        If (Not String.IsNullOrEmpty(Me.Prop4ImagePath)) Then
            If (Me.Prop4ImagePath = K_IMG_PATH_DEFAULT) Then
                Me.imgProp4.Image = New Bitmap(Me.GetType, "prop4.bmp")
            ElseIf (Me.Prop4ImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgProp4.Image = New Bitmap(Me.Prop4ImagePath)
                Catch ex As Exception
                    Me.imgProp4.Image = New Bitmap(Me.GetType, "prop4.bmp")
                End Try
            End If
        Else
            Me.imgProp4.Image = New Bitmap(Me.GetType, "prop4.bmp")
            Me.Prop4ImagePath = K_IMG_PATH_DEFAULT
        End If

        ' The APU slot has no embedded bitmap: an empty path keeps the preview box as it is and is
        ' not replaced by a sentinel, and a file that fails to load is ignored without any
        ' fallback.
        If (Not String.IsNullOrEmpty(Me.APUImagePath)) Then
            If (Me.APUImagePath = K_IMG_PATH_NONE) Then
            Else
                Try
                    Me.imgAPU.Image = New Bitmap(Me.APUImagePath)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the color dialog and, unless it is cancelled, only tells the user the color applies
    ''' after a restart; this handler stores no color itself.
    ''' </summary>
    Private Sub btnColorsSelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ColorDlg.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        MessageBox.Show("Selected color will be used when ZalvoNia restarts.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then turns security on through
    ''' ManageUsers; unlike the disable button it makes no access level check.
    ''' </summary>
    Private Sub btnSecurityEnableSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurityEnableSecurity.Click
        If (MessageBox.Show("This will enable security for ZalvoNia™" + vbCrLf + "Are you sure you want to enable security?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
            MessageBox.Show("Security will NOT be enabled.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim temp As New ManageUsers()
        ' EnableAppSecurity reports failure by returning False, and the success message is shown
        ' only after it returns True.
        If Not temp.EnableAppSecurity(True) Then
            MessageBox.Show("Error when attempting to update security settings.", _
                        "Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The status text stays until StatusBarUpdateTimer ticks once, which puts back "Ready".
        staticStatusLabel.Text = "Security Enabled"
        StatusBarUpdateTimer.Start()
        MessageBox.Show("Security has been enabled and users will need to enter a user name and password when starting ZalvoNia.", _
            "Security Enabled", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Turns security off, but only for a user whose ZalvoNia access level is admin, and only after
    ''' a confirmation whose default button is No.
    ''' </summary>
    Private Sub btnSecurityDisableSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurityDisableSecurity.Click
        If (ZalvoNia.m_userAccessLevel <> ZalvoNia.K_ACCESS_LEVEL.admin) Then
            MessageBox.Show("Must be logged in with administrative rights to change this setting.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (MessageBox.Show("This will disable security for ZalvoNia™" + vbCrLf + "Are you sure you want to disable security?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
            MessageBox.Show("Security will NOT be disabled.", "Notice")
            Exit Sub
        End If

        Dim temp As New ManageUsers()

        If Not temp.EnableAppSecurity(False) Then
            MessageBox.Show("Error when attempting to update security setting.", _
                        "Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
            Exit Sub
        End If
        ' No confirmation box follows a successful disable; the status bar text is the only sign.
        staticStatusLabel.Text = "Security Disabled"
        StatusBarUpdateTimer.Start()
    End Sub

    ''' <summary>
    ''' Reads the control after Util.TakeTypedNumber, converts it to Integer and stores it in
    ''' My.Settings; the user only sees the result in the status bar.
    ''' </summary>
    Private Sub btnAlertDaysSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlertDaysSave.Click
        Util.TakeTypedNumber(Me.numAlertDays)
        Me.AlertDays = CInt(Me.numAlertDays.Value)
        SaveAlertDays()
        Me.staticStatusLabel.Text = "Alert Days saved"
        StatusBarUpdateTimer.Start()
    End Sub

    ''' <summary>
    ''' Copies the stored alert days into the property without touching the control; Options_Load
    ''' shows the value afterwards.
    ''' </summary>
    Public Sub GetAlertDays()
        Me.AlertDays = My.Settings.AlertDays
    End Sub

    ''' <summary>
    ''' Writes the property to My.Settings and saves the settings file, so the value holds for later
    ''' sessions.
    ''' </summary>
    Public Sub SaveAlertDays()
        My.Settings.AlertDays = Me.AlertDays
        Call My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Writes ExclusiveUse to the AppInfo table and, only after that update succeeds, to
    ''' My.Settings. Returns True unless the command or the settings save throws, in which case it
    ''' shows the exception text and returns False.
    ''' </summary>
    Public Function SaveExclusiveUse() As Boolean
        SaveExclusiveUse = True

        Dim SettingsCon As New OleDb.OleDbConnection(ZalvoNia.m_SettingsConnString)

        ' The connection is opened before the Try, so a failure to open it is not caught here and
        ' goes to the button handler that called this method.
        SettingsCon.Open()
        Dim SaveCmd As New OleDb.OleDbCommand()
        ' The Boolean is joined as its text, so True gives "Update AppInfo Set ExclusiveUse=True";
        ' the command has no Where clause and so updates every AppInfo row.
        Dim CommandString As String = "Update AppInfo Set ExclusiveUse=" & Me.ExclusiveUse

        Try
            With SaveCmd
                .Connection = SettingsCon
                .CommandText = CommandString
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
            ' Opening an aircraft reads the choice from this setting.
            My.Settings.ExclusiveUse = Me.ExclusiveUse
            My.Settings.Save()
        Catch ex As Exception
            ' The callers show their own error box on False, so a failed save shows two messages:
            ' the exception text here and the handler's "Error saving Exclusive Use".
            SaveExclusiveUse = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        Finally
            ' Runs on success and on failure, so the connection is closed in either case.
            SettingsCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads ExclusiveUse from the first AppInfo row into the property. Returns False only when the
    ''' table has no rows, leaving the property as it was; exceptions from opening the connection or
    ''' filling the data set are not caught.
    ''' </summary>
    Public Function GetExclusiveUse() As Boolean
        GetExclusiveUse = True

        m_sSQLCmd = "select ExclusiveUse from AppInfo"
        Dim con As New OleDb.OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim dset As DataSet
        Dim nRecCount As Integer

        Dim CommandString As String = (m_sSQLCmd)
        Dim adpt As New OleDb.OleDbDataAdapter(m_sSQLCmd, con)
        dset = New DataSet

        'Fill the DataSet with the results of the query
        Try
            ' The Finally closes and disposes the connection even when Fill throws; that exception
            ' still leaves the method because there is no Catch.
            adpt.Fill(dset, "AppInfo")
        Finally
            con.Close()
            con.Dispose()
        End Try
        con = Nothing
        nRecCount = dset.Tables("AppInfo").Rows.Count

        If (nRecCount = 0) Then
            ' Return skips the dset.Dispose below; the data set is only released when it is
            ' collected.
            Return False
        Else
            GetExclusiveUse = True
            ' Only the first row is read; any further AppInfo rows are ignored.
            Dim dRow As DataRow = dset.Tables("AppInfo").Rows(0)
            ' The column value goes through Util.NullSafeBoolean rather than a direct cast to
            ' Boolean.
            Me.ExclusiveUse = Util.NullSafeBoolean(dRow("ExclusiveUse"))
        End If

        dset.Dispose()
        dset = Nothing

    End Function

    ''' <summary>
    ''' Sets the flag before saving, so the property holds True even when the save fails and the
    ''' status text is not changed.
    ''' </summary>
    Private Sub btnExclusiveUseYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExclusiveUseYes.Click
        Me.ExclusiveUse = True
        If Not SaveExclusiveUse() Then
            MessageBox.Show("Error saving Exclusive Use", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.staticStatusLabel.Text = "Exclusive Use Enabled"
        End If
        ' The timer starts on both paths, so after a failure it resets whatever text the status
        ' label already showed to "Ready".
        StatusBarUpdateTimer.Start()
    End Sub

    ''' <summary>
    ''' Same as the Yes button with False; the property holds False even if the save fails.
    ''' </summary>
    Private Sub btnExclusiveUseNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExclusiveUseNo.Click
        Me.ExclusiveUse = False
        If Not SaveExclusiveUse() Then
            MessageBox.Show("Error saving Exclusive Use", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.staticStatusLabel.Text = "Exclusive Use Disabled"
        End If
        StatusBarUpdateTimer.Start()
    End Sub

    ''' <summary>
    ''' Stops first so each Start gives a single tick, which turns a status message back into
    ''' "Ready" after one interval.
    ''' </summary>
    Private Sub StatusBarUpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarUpdateTimer.Tick
        StatusBarUpdateTimer.Stop()
        Me.staticStatusLabel.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Each keystroke updates the caption, renames the airframe tab on the main form and saves
    ''' through SaveTabItems. Clearing the box stores and shows "Airframe" while the box itself
    ''' stays empty.
    ''' </summary>
    Private Sub edAirframeLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAirframeLabel.TextChanged
        Me.AirframeLabel = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.AirframeLabel)) Then
            Me.AirframeLabel = "Airframe"
        End If
        ' The main form's tab is renamed even during Options_Load, when the save below is still
        ' skipped.
        ZalvoNia.DetailAirframeTabPage.Text = Me.AirframeLabel
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for engine 1: an empty box gives "Eng1" on the main form tab and in the saved
    ''' data.
    ''' </summary>
    Private Sub edEng1Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edEng1Label.TextChanged
        Me.Eng1Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Eng1Label)) Then
            Me.Eng1Label = "Eng1"
        End If
        ZalvoNia.DetailEng1TabPage.Text = Me.Eng1Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for engine 2, with "Eng2" as the caption for an empty box.
    ''' </summary>
    Private Sub edEng2Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edEng2Label.TextChanged
        Me.Eng2Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Eng2Label)) Then
            Me.Eng2Label = "Eng2"
        End If
        ZalvoNia.DetailEng2TabPage.Text = Me.Eng2Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for engine 3, with "Eng3" as the caption for an empty box.
    ''' </summary>
    Private Sub edEng3Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edEng3Label.TextChanged
        Me.Eng3Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Eng3Label)) Then
            Me.Eng3Label = "Eng3"
        End If
        ZalvoNia.DetailEng3TabPage.Text = Me.Eng3Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for engine 4, with "Eng4" as the caption for an empty box.
    ''' </summary>
    Private Sub edEng4Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edEng4Label.TextChanged
        Me.Eng4Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Eng4Label)) Then
            Me.Eng4Label = "Eng4"
        End If
        ZalvoNia.DetailEng4TabPage.Text = Me.Eng4Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for prop 1, with "Prop1" as the caption for an empty box.
    ''' </summary>
    Private Sub edProp1Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edProp1Label.TextChanged
        Me.Prop1Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Prop1Label)) Then
            Me.Prop1Label = "Prop1"
        End If
        ZalvoNia.DetailProp1TabPage.Text = Me.Prop1Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for prop 2, with "Prop2" as the caption for an empty box.
    ''' </summary>
    Private Sub edProp2Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edProp2Label.TextChanged
        Me.Prop2Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Prop2Label)) Then
            Me.Prop2Label = "Prop2"
        End If
        ZalvoNia.DetailProp2TabPage.Text = Me.Prop2Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for prop 3, with "Prop3" as the caption for an empty box.
    ''' </summary>
    Private Sub edProp3Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edProp3Label.TextChanged
        Me.Prop3Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Prop3Label)) Then
            Me.Prop3Label = "Prop3"
        End If
        ZalvoNia.DetailProp3TabPage.Text = Me.Prop3Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for prop 4, with "Prop4" as the caption for an empty box.
    ''' </summary>
    Private Sub edProp4Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edProp4Label.TextChanged
        Me.Prop4Label = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.Prop4Label)) Then
            Me.Prop4Label = "Prop4"
        End If
        ZalvoNia.DetailProp4TabPage.Text = Me.Prop4Label
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same pattern for the APU, with "APU" as the caption for an empty box.
    ''' </summary>
    Private Sub edAPULabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAPULabel.TextChanged
        Me.APULabel = DirectCast(sender, TextBox).Text
        If (String.IsNullOrEmpty(Me.APULabel)) Then
            Me.APULabel = "APU"
        End If
        ZalvoNia.DetailAPUTabPage.Text = Me.APULabel
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Sets the new image before disposing the old one, so the box never shows a disposed image;
    ''' disposing also releases the file a Bitmap built from a path keeps open. Passing Nothing
    ''' clears the box.
    ''' </summary>
    Private Sub ReplacePreviewImage(ByVal box As PictureBox, ByVal img As Image)
        Dim old As Image = box.Image
        box.Image = img
        If (old IsNot Nothing) Then old.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the combo text as the airframe image path, then sorts it: "(none)" clears the
    ''' preview, "(default)" shows the embedded bitmap, and any other text, the "Browse..." entry
    ''' included, opens the file dialog. Every case that changes the image ends in SaveTabItems.
    ''' </summary>
    Private Sub comboAirframeImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAirframeImagePath.SelectedIndexChanged
        Me.AirframeImagePath = comboAirframeImagePath.Text
        ' String.Compare is case-sensitive here, so "(None)" would fall through to the file
        ' dialog.
        If (String.Compare(Me.AirframeImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.AirframeImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgAirframe, Nothing)
        ElseIf (String.Compare(Me.AirframeImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.AirframeImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgAirframe, New Bitmap(Me.GetType, "cessna.bmp"))
        Else
            ' The dialog's FileName becomes the stored path before the file is opened, so the
            ' message below can name it.
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.AirframeImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgAirframe, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    ' After a failed open the slot is stored as "(none)" with an empty preview,
                    ' and that is what the save below writes.
                    MsgBox("Could not open file " + Me.AirframeImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.AirframeImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgAirframe, Nothing)
                End Try
            Else
                ' Cancelling the dialog returns without saving or changing the preview.
                Exit Sub
            End If
        End If
        ' Skipped inside SaveTabItems if the form has not finished loading.
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling as the airframe combo for engine 1, with "eng1.bmp" as the default.
    ''' </summary>
    Private Sub comboEng1ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboEng1ImagePath.SelectedIndexChanged
        Me.Eng1ImagePath = comboEng1ImagePath.Text
        If (String.Compare(Me.Eng1ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Eng1ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgEng1, Nothing)
        ElseIf (String.Compare(Me.Eng1ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Eng1ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgEng1, New Bitmap(Me.GetType, "eng1.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Eng1ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgEng1, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Eng1ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Eng1ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgEng1, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub
    ''' <summary>
    ''' Same handling for engine 2, with "eng2.bmp" as the default.
    ''' </summary>
    Private Sub comboEng2ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboEng2ImagePath.SelectedIndexChanged
        Me.Eng2ImagePath = comboEng2ImagePath.Text
        If (String.Compare(Me.Eng2ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Eng2ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgEng2, Nothing)
        ElseIf (String.Compare(Me.Eng2ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Eng2ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgEng2, New Bitmap(Me.GetType, "eng2.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Eng2ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgEng2, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Eng2ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Eng2ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgEng2, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling for engine 3, with "eng3.bmp" as the default.
    ''' </summary>
    Private Sub comboEng3ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboEng3ImagePath.SelectedIndexChanged
        Me.Eng3ImagePath = comboEng3ImagePath.Text
        If (String.Compare(Me.Eng3ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Eng3ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgEng3, Nothing)
        ElseIf (String.Compare(Me.Eng3ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Eng3ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgEng3, New Bitmap(Me.GetType, "eng3.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Eng3ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgEng3, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Eng3ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Eng3ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgEng3, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling for engine 4, with "eng4.bmp" as the default.
    ''' </summary>
    Private Sub comboEng4ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboEng4ImagePath.SelectedIndexChanged
        Me.Eng4ImagePath = comboEng4ImagePath.Text
        If (String.Compare(Me.Eng4ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Eng4ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgEng4, Nothing)
        ElseIf (String.Compare(Me.Eng4ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Eng4ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgEng4, New Bitmap(Me.GetType, "eng4.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Eng4ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgEng4, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Eng4ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Eng4ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgEng4, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling for prop 1, with "prop1.bmp" as the default.
    ''' </summary>
    Private Sub comboProp1ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboProp1ImagePath.SelectedIndexChanged
        Me.Prop1ImagePath = comboProp1ImagePath.Text
        If (String.Compare(Me.Prop1ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Prop1ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgProp1, Nothing)
        ElseIf (String.Compare(Me.Prop1ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Prop1ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgProp1, New Bitmap(Me.GetType, "prop1.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Prop1ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgProp1, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Prop1ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Prop1ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgProp1, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling for prop 2, with "prop2.bmp" as the default.
    ''' </summary>
    Private Sub comboProp2ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboProp2ImagePath.SelectedIndexChanged
        Me.Prop2ImagePath = comboProp2ImagePath.Text
        If (String.Compare(Me.Prop2ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Prop2ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgProp2, Nothing)
        ElseIf (String.Compare(Me.Prop2ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Prop2ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgProp2, New Bitmap(Me.GetType, "prop2.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Prop2ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgProp2, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Prop2ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Prop2ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgProp2, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling for prop 3, with "prop3.bmp" as the default.
    ''' </summary>
    Private Sub comboProp3ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboProp3ImagePath.SelectedIndexChanged
        Me.Prop3ImagePath = comboProp3ImagePath.Text
        If (String.Compare(Me.Prop3ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Prop3ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgProp3, Nothing)
        ElseIf (String.Compare(Me.Prop3ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Prop3ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgProp3, New Bitmap(Me.GetType, "prop3.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Prop3ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgProp3, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Prop3ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Prop3ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgProp3, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' Same handling for prop 4, with "prop4.bmp" as the default.
    ''' </summary>
    Private Sub comboProp4ImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboProp4ImagePath.SelectedIndexChanged
        Me.Prop4ImagePath = comboProp4ImagePath.Text
        If (String.Compare(Me.Prop4ImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.Prop4ImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgProp4, Nothing)
        ElseIf (String.Compare(Me.Prop4ImagePath, K_IMG_PATH_DEFAULT) = 0) Then
            Me.Prop4ImagePath = K_IMG_PATH_DEFAULT
            ReplacePreviewImage(Me.imgProp4, New Bitmap(Me.GetType, "prop4.bmp"))
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Prop4ImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgProp4, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.Prop4ImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.Prop4ImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgProp4, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()
    End Sub

    ''' <summary>
    ''' The APU combo has only two branches: "(none)" clears the preview, and anything else,
    ''' "(default)" included, opens the file dialog, since this slot has no embedded bitmap.
    ''' </summary>
    Private Sub comboAPUImagePath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAPUImagePath.SelectedIndexChanged
        Me.APUImagePath = comboAPUImagePath.Text
        If (String.Compare(Me.APUImagePath, K_IMG_PATH_NONE) = 0) Then
            Me.APUImagePath = K_IMG_PATH_NONE
            ReplacePreviewImage(Me.imgAPU, Nothing)
        Else
            If (Me.BrowseImageFileDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.APUImagePath = Me.BrowseImageFileDlg.FileName
                Try
                    ReplacePreviewImage(Me.imgAPU, New Bitmap(Me.BrowseImageFileDlg.FileName))
                Catch ex As Exception
                    MsgBox("Could not open file " + Me.APUImagePath, MsgBoxStyle.Critical, Nothing)
                    Me.APUImagePath = K_IMG_PATH_NONE
                    ReplacePreviewImage(Me.imgAPU, Nothing)
                End Try
            Else
                Exit Sub
            End If
        End If
        SaveTabItems()

    End Sub

    ''' <summary>
    ''' Shows the stored refresh interval when the page is entered; if the value differs from the
    ''' control's, the assignment raises ValueChanged, which saves it again and sets up the main
    ''' form's timer.
    ''' </summary>
    Private Sub RefreshAirframeListPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshAirframeListPage.Enter
        Me.numRefreshInterval.Value = My.Settings.AircraftListRefreshInterval
        ' A stored interval of 0 stops the main form's RefreshTimer and shows the note that the
        ' list will not refresh.
        If (My.Settings.AircraftListRefreshInterval = 0) Then
            ZalvoNia.RefreshTimer.Stop()
            ZalvoNia.RefreshTimer.Enabled = False
            Me.staticRefreshListMsg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the new interval at once and applies it to the main form's RefreshTimer. Zero stops
    ''' the timer, and any other value runs it with that many seconds between ticks.
    ''' </summary>
    Private Sub numRefreshInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRefreshInterval.ValueChanged
        My.Settings.AircraftListRefreshInterval = CInt(Me.numRefreshInterval.Value)
        My.Settings.Save()
        ' Zero is handled apart from the other values because a Windows Forms Timer does not
        ' accept an Interval below 1 millisecond.
        If (My.Settings.AircraftListRefreshInterval = 0) Then
            ZalvoNia.RefreshTimer.Stop()
            ZalvoNia.RefreshTimer.Enabled = False
            Me.staticRefreshListMsg.Visible = True
        Else
            ZalvoNia.RefreshTimer.Start()
            ZalvoNia.RefreshTimer.Enabled = True
            ' The setting is in seconds and Interval in milliseconds, so an entry of 30 gives
            ' 30000.
            ZalvoNia.RefreshTimer.Interval = 1000 * My.Settings.AircraftListRefreshInterval
            Me.staticRefreshListMsg.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Calls SkinSoft.OSSkin.OSSkin.RemoveSkin with False for each of the ten preview PictureBoxes,
    ''' so a new preview box must be added here as well.
    ''' </summary>
    Private Sub RemoveSkins()
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgAirframe, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgEng1, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgEng2, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgEng3, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgEng4, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgProp1, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgProp2, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgProp3, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgProp4, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(Me.imgAPU, False)
    End Sub
    ''' <summary>
    ''' Runs RemoveSkins again each time the Manage Tabs inner tab control changes page.
    ''' </summary>
    Private Sub ManageTabCtrl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ManageTabCtrl.SelectedIndexChanged
        RemoveSkins()
    End Sub

    ''' <summary>
    ''' Runs RemoveSkins again each time the main tab control changes page, Manage Tabs included.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        RemoveSkins()
    End Sub

End Class
