''' <summary>
''' Finds text in one column of the ListView on the main window's selected tab and selects the
''' matching row. The caller sets ColumnToSearch before the search runs. Search scans from the top,
''' and Find Next resumes after the last hit using m_nLastFoundIndex, which both handlers share.
''' Matching is a case-insensitive substring test.
''' </summary>
Public Class TextSearch
    ''' <summary>
    ''' Subitem index read from each row; it must be valid for every row in the searched list,
    ''' because indexing SubItems out of range throws.
    ''' </summary>
    Private m_nColumnToSearch As Integer
    ''' <summary>
    ''' Index of the row after the last match, so Find Next starts past it; 0 means start at the
    ''' top.
    ''' </summary>
    Private m_nLastFoundIndex As Integer = 0
    Private m_sSearchString As String = ""

    Property ColumnToSearch() As Integer
        Get
            Return m_nColumnToSearch
        End Get
        Set(ByVal value As Integer)
            m_nColumnToSearch = value
        End Set
    End Property

    Property SearchString() As String
        Get
            Return m_sSearchString
        End Get
        Set(ByVal value As String)
            m_sSearchString = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim bFound As Boolean = False
        Dim sCellText As String
        Dim sSearchText As String
        Dim lv As ListView.ListViewItemCollection = Nothing

        ' The text is reread from the box on every click, so editing it between clicks searches
        ' for the new text.
        Me.SearchString = Me.edSearchString.Text
        If String.IsNullOrEmpty(Me.SearchString) Then
            MessageBox.Show("Please enter string to find.", "Text Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Tab numbers 1 to 10 map to the airframe, four engine, four propeller and APU detail
        ' lists; 0 means the tab could not be determined and ends the search.
        Select Case ZalvoNia.GetSelectedTabNumber
            Case 0
                MsgBox("Error determining the selected tab!", MsgBoxStyle.Critical, "Error")
                Return
            Case 1
                lv = ZalvoNia.AirframeDetailListView.Items
            Case 2
                lv = ZalvoNia.Eng1DetailListView.Items
            Case 3
                lv = ZalvoNia.Eng2DetailListView.Items
            Case 4
                lv = ZalvoNia.Eng3DetailListView.Items
            Case 5
                lv = ZalvoNia.Eng4DetailListView.Items
            Case 6
                lv = ZalvoNia.Prop1DetailListView.Items
            Case 7
                lv = ZalvoNia.Prop2DetailListView.Items
            Case 8
                lv = ZalvoNia.Prop3DetailListView.Items
            Case 9
                lv = ZalvoNia.Prop4DetailListView.Items
            Case 10
                lv = ZalvoNia.APUDetailListView.Items
        End Select

        ' Clears the previous selection so only the new first match ends up highlighted.
        For Each li As ListViewItem In lv
            li.Selected = False
        Next

        sCellText = ""
        ' Both sides are lowercased, so "Oil" finds "OIL FILTER".
        sSearchText = Me.SearchString.ToLower
        For Each li As ListViewItem In lv
            sCellText = li.SubItems(Me.ColumnToSearch).Text
            ' Empty cells are skipped because they cannot contain the non-empty search text.
            If String.IsNullOrEmpty(sCellText) Then
                Continue For
            End If
            sCellText = sCellText.ToLower
            If sCellText.Contains(sSearchText) Then
                li.Selected = True
                ' Stores the row after the hit: a match at index 3 stores 4, so Find Next begins
                ' at row 4.
                Me.m_nLastFoundIndex = li.Index + 1
                li.EnsureVisible()
                bFound = True
                Exit For
            End If
        Next

        If bFound = False Then
            Beep()
            MessageBox.Show("Text not found.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNext.Click
        Dim bFound As Boolean = False
        Dim sCellText As String
        Dim sSearchText As String
        Dim lv As ListView.ListViewItemCollection = Nothing

        Me.SearchString = Me.edSearchString.Text
        If String.IsNullOrEmpty(Me.SearchString) Then
            MessageBox.Show("Please enter string to find.", "Text Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' The list is resolved again on each click, so switching tabs between clicks searches the
        ' new list but keeps the old resume index.
        Select Case ZalvoNia.GetSelectedTabNumber
            Case 0
                MsgBox("Error determining the selected tab!", MsgBoxStyle.Critical, "Error")
                Return
            Case 1
                lv = ZalvoNia.AirframeDetailListView.Items
            Case 2
                lv = ZalvoNia.Eng1DetailListView.Items
            Case 3
                lv = ZalvoNia.Eng2DetailListView.Items
            Case 4
                lv = ZalvoNia.Eng3DetailListView.Items
            Case 5
                lv = ZalvoNia.Eng4DetailListView.Items
            Case 6
                lv = ZalvoNia.Prop1DetailListView.Items
            Case 7
                lv = ZalvoNia.Prop2DetailListView.Items
            Case 8
                lv = ZalvoNia.Prop3DetailListView.Items
            Case 9
                lv = ZalvoNia.Prop4DetailListView.Items
            Case 10
                lv = ZalvoNia.APUDetailListView.Items
        End Select

        sCellText = ""
        sSearchText = Me.SearchString.ToLower
        ' Unlike Search, earlier selections are not cleared here, and rows before
        ' m_nLastFoundIndex are skipped.
        For Each li As ListViewItem In lv
            If li.Index < Me.m_nLastFoundIndex Then
                Continue For
            End If
            sCellText = li.SubItems(Me.ColumnToSearch).Text
            If String.IsNullOrEmpty(sCellText) Then
                Continue For
            End If
            sCellText = sCellText.ToLower
            If sCellText.Contains(sSearchText) Then
                li.Selected = True
                li.EnsureVisible()
                ' If rows 2 and 5 match, Search stores 3, the first Find Next selects row 5 and
                ' stores 6, and the next Find Next finds nothing.
                Me.m_nLastFoundIndex = li.Index + 1
                bFound = True
                Exit For
            End If
        Next

        ' With no further match the index stays unchanged, so repeated clicks keep reporting not
        ' found until Search restarts from the top.
        If bFound = False Then
            Beep()
            MessageBox.Show("Text not found.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub TextSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
