''' <summary>
''' Dialog that lists the assemblies on the shelf, one row per distinct combination of tail number,
''' tab number, manufacturer, model and serial number, and opens a ShelvedAssemblies dialog for the
''' chosen row. On load it restores the saved window position and fills the list through
''' RefreshAssemblyList. It then takes the aircraft from ZalvoNia.m_SelectedAircraft and looks it up
''' in the work database. Each row's Tag holds the ShelfComponent it came from, which btnOK_Click
''' hands to the child dialog; the list is rebuilt after that dialog closes, and the window position
''' is saved on closing.
''' </summary>
Public Class SelectAssembly

    Private m_currentAircraft As Aircraft
    Private m_aircraftList As New ArrayList
    Private m_aircraftShelfItems As New ArrayList
    Private m_nAirframeID As Integer = 0
    Private m_nTabNumber As Integer = 0
    Private FormSettings As FormSettingStore

    Public Property AirframeID() As Integer
        Get
            Return m_nAirframeID
        End Get
        Set(ByVal Value As Integer)
            m_nAirframeID = Value
        End Set
    End Property

    Public Property TabNumber() As Integer
        Get
            Return m_nTabNumber
        End Get
        Set(ByVal Value As Integer)
            m_nTabNumber = Value
        End Set
    End Property

    Private Sub SelectAssembly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The store is created here, before ApplySettings, and is reused by the FormClosing
        ' handler to save the position.
        FormSettings = New FormSettingStore("Software\ZalvoNiaWinPos\", Me.Name)
        FormSettings.ApplySettings(Me)
        RefreshAssemblyList()
        m_currentAircraft = ZalvoNia.m_SelectedAircraft
        ' Called with the aircraft's own ID and the aircraft object itself as the second argument.
        m_currentAircraft.FindAircraftInWorkDB(m_currentAircraft.AircraftID, m_currentAircraft)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The refresh selects the first row, but the user can clear the selection, so an empty
        ' selection is rejected here.
        If (lbAircraft.SelectedItems.Count = 0) Then
            MessageBox.Show("Please select an assembly item to review and try again.", "No Assembly Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim SelectedComponent As New ShelfComponent
        ' The Tag set in RefreshAssemblyList recovers the ShelfComponent for the first selected
        ' row, replacing the instance created on the line above.
        SelectedComponent = CType(lbAircraft.SelectedItems(0).Tag, ShelfComponent)
        Dim ShelfAssemblies As New ShelvedAssemblies
        ShelfAssemblies.SelectedComponent = SelectedComponent
        ' The tab number comes from the selected component, not from this form's TabNumber
        ' property.
        ShelfAssemblies.TabNumber = SelectedComponent.TabNumber
        ShelfAssemblies.ShowDialog(Me)
        ShelfAssemblies.Dispose()
        ' Rebuilt from LoadAssemblyItems so the list reflects the shelf as it stands after the
        ' child dialog.
        RefreshAssemblyList()
    End Sub

    ''' <summary>
    ''' Returns True when a row already matches all five values exactly, using case-sensitive
    ''' String.Equals.
    ''' </summary>
    Private Function ItemAlreadyExists(ByVal sTailNum As String, ByVal sTabNum As String, ByVal sMfg As String, ByVal sModel As String, ByVal sSerialNum As String) As Boolean
        Dim bFound As Boolean = False
        Dim Item As ListViewItem
        Dim ItemColl As ListView.ListViewItemCollection
        ItemColl = lbAircraft.Items

        ' Null values become empty strings so that they compare against sub-item text as empty.
        If String.IsNullOrEmpty(sMfg) = True Then sMfg = ""
        If String.IsNullOrEmpty(sModel) = True Then sModel = ""
        If String.IsNullOrEmpty(sSerialNum) = True Then sSerialNum = ""
        'Search existing list for item to see if it already exists.
        For Each Item In lbAircraft.Items
            ' Column order is 0 tail number, 1 tab number, 2 manufacturer, 3 model and 4 serial
            ' number, matching the order in which RefreshAssemblyList adds them.
            If Item.Text.Equals(sTailNum) AndAlso Item.SubItems.Item(1).Text.Equals(sTabNum) AndAlso Item.SubItems.Item(2).Text.Equals(sMfg) AndAlso Item.SubItems.Item(3).Text.Equals(sModel) AndAlso Item.SubItems.Item(4).Text.Equals(sSerialNum) Then
                'Component Part is already listed, do not add again to list...
                bFound = True
                Exit For
            End If
        Next
        Return bFound
    End Function

    Private Sub RefreshAssemblyList()
        Dim bAircraftFound As Boolean = False

        lbAircraft.Items.Clear()
        m_aircraftShelfItems.Clear()
        Dim ShelvedAssemblies As New ShelfComponentCollection
        ShelvedAssemblies = ShelfComponentCollection.LoadAssemblyItems

        ' Rows are only appended after the Clear, so x is always the index of the row just added.
        ' For example, the first item goes to index 0, a duplicate second item is skipped with x
        ' left at 1, and the next distinct item goes to index 1.
        Dim x As Integer = 0
        For Each assemblyItem As ShelfComponent In ShelvedAssemblies
            Dim sTailNum As String = assemblyItem.TailNum
            ' The tab number is converted to a string so it can be compared with sub-item text.
            Dim nTabNum As String = CStr(assemblyItem.TabNumber)
            Dim sAssemblyMfg As String = assemblyItem.AssemblyMfg
            Dim sAssemblyModel As String = assemblyItem.AssemblyModel
            Dim sAssemblySerialNum As String = assemblyItem.AssemblySerialNum

            If ItemAlreadyExists(sTailNum, nTabNum, sAssemblyMfg, sAssemblyModel, sAssemblySerialNum) = False Then
                lbAircraft.Items.Add(sTailNum)
                lbAircraft.Items(x).SubItems.Add(nTabNum)
                lbAircraft.Items(x).SubItems.Add(sAssemblyMfg)
                lbAircraft.Items(x).SubItems.Add(sAssemblyModel)
                lbAircraft.Items(x).SubItems.Add(sAssemblySerialNum)
                lbAircraft.Items(x).Tag = assemblyItem
                x += 1
            End If
        Next

        ' The first row is selected so OK works at once. When the shelf is empty, OK is disabled
        ' and the message appears during Load, before the form is shown.
        If lbAircraft.Items.Count <> 0 Then
            lbAircraft.Items(0).Selected = True
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
            MessageBox.Show("No Items Found on Assembly Shelf.", "Assembly Shelf Empty", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub SelectAssembly_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Save Window position for next launch...
        Try
            FormSettings.SaveSettings(Me)
        Catch
        End Try
    End Sub
End Class
