' Runs the detail tabs of the main form, where the selected aircraft's airframe, four engines,
' four propellers and APU each have a page numbered 1 to 10 in that order. Entering a page renames
' it from m_SelectedAircraft, then SetTabNotes and SetTabImages fill the shared notes box and all
' ten pictures. The edit and delete handlers find the list view of whichever TabControl2 page is
' selected, act on its selected rows, and pass the matching page number to RefreshActivePageView.
' Menu handlers open help and printing, refresh the aircraft list and switch the database to a
' mapped network path.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Path
Imports System.Data.SqlClient

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

#Region " Form Event Handlers"

    ''' <summary>
    ''' Runs on every entry to the page, not just the first. The page takes its caption from
    ''' Tab3Text and reuses it for the shared notes label, so a caption of "Engine 2" shows "Engine
    ''' 2 Notes". Notes and pictures are then reloaded for the page that is now selected. The Enter
    ''' handlers below follow the same steps, each with its own TabNText property and its own
    ''' picture box and hour meter.
    ''' </summary>
    Private Sub DetailEng2TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng2TabPage.Enter
        DetailEng2TabPage.Text = m_SelectedAircraft.Tab3Text
        labelNotes.Text = DetailEng2TabPage.Text & " Notes"

        ' SetTabNotes chooses its text by which page is selected, not by caption, so only the
        ' label depends on the caption set above.
        SetTabNotes()
        SetTabImages()

        ' Skinning is taken off this page's picture box and hour meter each time the page is
        ' entered.
        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgEng2, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edEng2HourMeter, False)
    End Sub

    Private Sub DetailEng3TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng3TabPage.Enter
        DetailEng3TabPage.Text = m_SelectedAircraft.Tab4Text
        labelNotes.Text = DetailEng3TabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgEng3, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edEng3HourMeter, False)
    End Sub

    Private Sub DetailEng4TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailEng4TabPage.Enter
        DetailEng4TabPage.Text = m_SelectedAircraft.Tab5Text
        labelNotes.Text = DetailEng4TabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgEng4, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edEng4HourMeter, False)
    End Sub

    Private Sub DetailProp1TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp1TabPage.Enter
        DetailProp1TabPage.Text = m_SelectedAircraft.Tab6Text
        labelNotes.Text = DetailProp1TabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgProp1, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edProp1HourMeter, False)
    End Sub

    Private Sub DetailProp2TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp2TabPage.Enter
        DetailProp2TabPage.Text = m_SelectedAircraft.Tab7Text
        labelNotes.Text = DetailProp2TabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgProp2, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edProp2HourMeter, False)
    End Sub

    Private Sub DetailProp3TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp3TabPage.Enter
        DetailProp3TabPage.Text = m_SelectedAircraft.Tab8Text
        labelNotes.Text = DetailProp3TabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgProp3, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edProp3HourMeter, False)
    End Sub

    Private Sub DetailProp4TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailProp4TabPage.Enter
        DetailProp4TabPage.Text = m_SelectedAircraft.Tab9Text
        labelNotes.Text = DetailProp4TabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgProp4, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edProp4HourMeter, False)
    End Sub

    ''' <summary>
    ''' Uses the same steps as the engine and propeller pages, with Tab10Text. Unlike the other nine
    ''' pictures, the APU picture has no built-in fallback image in SetTabImages.
    ''' </summary>
    Private Sub DetailAPUTabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailAPUTabPage.Enter
        DetailAPUTabPage.Text = m_SelectedAircraft.Tab10Text
        labelNotes.Text = DetailAPUTabPage.Text & " Notes"

        SetTabNotes()
        SetTabImages()

        SkinSoft.OSSkin.OSSkin.RemoveSkin(imgAPU, False)
        SkinSoft.OSSkin.OSSkin.RemoveSkin(edAPUHourMeter, False)
    End Sub

    ''' <summary>
    ''' Copies one notes property of m_SelectedAircraft into the single shared edNotes box, chosen
    ''' by the selected TabControl2 page. If no detail page matches, edNotes keeps whatever text it
    ''' already had.
    ''' </summary>
    Private Sub SetTabNotes()
        If (TabControl2.SelectedTab.Equals(DetailAirframeTabPage)) Then
            edNotes.Text = m_SelectedAircraft.AirframeNotes
        ElseIf (TabControl2.SelectedTab.Equals(DetailEng1TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Eng1Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailEng2TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Eng2Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailEng3TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Eng3Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailEng4TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Eng4Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailProp1TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Prop1Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailProp2TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Prop2Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailProp3TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Prop3Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailProp4TabPage)) Then
            edNotes.Text = m_SelectedAircraft.Prop4Notes
        ElseIf (TabControl2.SelectedTab.Equals(DetailAPUTabPage)) Then
            edNotes.Text = m_SelectedAircraft.APUNotes
        End If

    End Sub

    ''' <summary>
    ''' Sets all ten captions at once in tab order, Tab1Text through Tab10Text. Each Enter handler
    ''' refreshes only its own caption.
    ''' </summary>
    Private Sub SetTabLabels()
        DetailAirframeTabPage.Text = m_SelectedAircraft.Tab1Text
        DetailEng1TabPage.Text = m_SelectedAircraft.Tab2Text
        DetailEng2TabPage.Text = m_SelectedAircraft.Tab3Text
        DetailEng3TabPage.Text = m_SelectedAircraft.Tab4Text
        DetailEng4TabPage.Text = m_SelectedAircraft.Tab5Text
        DetailProp1TabPage.Text = m_SelectedAircraft.Tab6Text
        DetailProp2TabPage.Text = m_SelectedAircraft.Tab7Text
        DetailProp3TabPage.Text = m_SelectedAircraft.Tab8Text
        DetailProp4TabPage.Text = m_SelectedAircraft.Tab9Text
        DetailAPUTabPage.Text = m_SelectedAircraft.Tab10Text
    End Sub

    'Called by the various tab Enter event handlers
    Private Sub SetTabImages()
        Dim ac As New Aircraft
        ac.LoadTabItems(m_SelectedAircraft.AircraftID, ac)

        ' Each TabNImage string is handled by one of four cases. An empty or null value shows the
        ' built-in bitmap. "(default)" also shows the built-in bitmap. "(none)" leaves the picture
        ' blank. Any other value is treated as a file path and loaded. For example, an unreadable
        ' path such as a deleted file in Tab3Image makes New Bitmap throw, and eng2.bmp is shown
        ' instead.
        Dim szAirframeImg As String = m_SelectedAircraft.Tab1Image
        Dim szAPUImg As String
        Dim szEng1Img As String = m_SelectedAircraft.Tab2Image
        Dim szEng2Img As String = m_SelectedAircraft.Tab3Image
        Dim szEng3Img As String = m_SelectedAircraft.Tab4Image
        Dim szEng4Img As String = m_SelectedAircraft.Tab5Image
        Dim szProp1Img As String = m_SelectedAircraft.Tab6Image
        Dim szProp2Img As String = m_SelectedAircraft.Tab7Image
        Dim szProp3Img As String = m_SelectedAircraft.Tab8Image
        Dim szProp4Img As String = m_SelectedAircraft.Tab9Image
        szAPUImg = m_SelectedAircraft.Tab10Image

        ' Disposing each old image before dropping it frees its GDI resources at once rather than
        ' at garbage collection. A Bitmap loaded from a file keeps that file open until it is
        ' disposed.
        For Each pb As PictureBox In New PictureBox() {imgAirframe, imgEng1, imgEng2, imgEng3, imgEng4, imgProp1, imgProp2, imgProp3, imgProp4, imgAPU}
            If pb.Image IsNot Nothing Then pb.Image.Dispose()
            pb.Image = Nothing
        Next

        If Not String.IsNullOrEmpty(szAirframeImg) Then
            ' All ten pictures are cleared first, so "(none)" leaves them blank.
            If szAirframeImg = "(default)" Then
                ' New Bitmap(Me.GetType, name) reads an image embedded as a manifest resource,
                ' resolved against the namespace of this form's type.
                imgAirframe.Image = New Bitmap(Me.GetType, "cessna.bmp")
            ElseIf szAirframeImg = "(none)" Then
                'do nothing
            Else
                ' Any failure here, whether a missing file, a bad format or a denied access, is
                ' caught, and the embedded image is used instead. An unreadable path therefore
                ' never leaves the airframe picture empty.
                Try
                    imgAirframe.Image = New Bitmap(szAirframeImg)
                Catch ex As Exception
                    imgAirframe.Image = New Bitmap(Me.GetType, "cessna.bmp")
                End Try
            End If
        Else
            ' This is the case where the aircraft has no image setting at all. It behaves exactly
            ' like "(default)".
            szAirframeImg = "(default)"
            imgAirframe.Image = New Bitmap(Me.GetType, "cessna.bmp")
        End If

        ' The engine and propeller pictures repeat the airframe rules with their own embedded
        ' files, eng1.bmp to eng4.bmp and prop1.bmp to prop4.bmp.
        If Not String.IsNullOrEmpty(szEng1Img) Then
            If szEng1Img = "(default)" Then
                imgEng1.Image = New Bitmap(Me.GetType, "eng1.bmp")
            ElseIf szEng1Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgEng1.Image = New Bitmap(szEng1Img)
                Catch ex As Exception
                    imgEng1.Image = New Bitmap(Me.GetType, "eng1.bmp")
                End Try
            End If
        Else
            szEng1Img = "(default)"
            imgEng1.Image = New Bitmap(Me.GetType, "eng1.bmp")
        End If

        If Not String.IsNullOrEmpty(szEng2Img) Then
            If szEng2Img = "(default)" Then
                imgEng2.Image = New Bitmap(Me.GetType, "eng2.bmp")
            ElseIf szEng2Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgEng2.Image = New Bitmap(szEng2Img)
                Catch ex As Exception
                    imgEng2.Image = New Bitmap(Me.GetType, "eng2.bmp")
                End Try
            End If
        Else
            szEng2Img = "(default)"
            imgEng2.Image = New Bitmap(Me.GetType, "eng2.bmp")
        End If

        If Not String.IsNullOrEmpty(szEng3Img) Then
            If szEng3Img = "(default)" Then
                imgEng3.Image = New Bitmap(Me.GetType, "eng3.bmp")
            ElseIf szEng3Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgEng3.Image = New Bitmap(szEng3Img)
                Catch ex As Exception
                    imgEng3.Image = New Bitmap(Me.GetType, "eng3.bmp")
                End Try
            End If
        Else
            szEng3Img = "(default)"
            imgEng3.Image = New Bitmap(Me.GetType, "eng3.bmp")
        End If

        If Not String.IsNullOrEmpty(szEng4Img) Then
            If szEng4Img = "(default)" Then
                imgEng4.Image = New Bitmap(Me.GetType, "eng4.bmp")
            ElseIf szEng4Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgEng4.Image = New Bitmap(szEng4Img)
                Catch ex As Exception
                    imgEng4.Image = New Bitmap(Me.GetType, "eng4.bmp")
                End Try
            End If
        Else
            szEng4Img = "(default)"
            imgEng4.Image = New Bitmap(Me.GetType, "eng4.bmp")
        End If

        If Not String.IsNullOrEmpty(szProp1Img) Then
            If szProp1Img = "(default)" Then
                imgProp1.Image = New Bitmap(Me.GetType, "prop1.bmp")
            ElseIf szProp1Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgProp1.Image = New Bitmap(szProp1Img)
                Catch ex As Exception
                    imgProp1.Image = New Bitmap(Me.GetType, "prop1.bmp")
                End Try
            End If
        Else
            szProp1Img = "(default)"
            imgProp1.Image = New Bitmap(Me.GetType, "prop1.bmp")
        End If

        If Not String.IsNullOrEmpty(szProp2Img) Then
            If szProp2Img = "(default)" Then
                imgProp2.Image = New Bitmap(Me.GetType, "prop2.bmp")
            ElseIf szProp2Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgProp2.Image = New Bitmap(szProp2Img)
                Catch ex As Exception
                    imgProp2.Image = New Bitmap(Me.GetType, "prop2.bmp")
                End Try
            End If
        Else
            szProp2Img = "(default)"
            imgProp2.Image = New Bitmap(Me.GetType, "prop2.bmp")
        End If

        If Not String.IsNullOrEmpty(szProp3Img) Then
            If szProp3Img = "(default)" Then
                imgProp3.Image = New Bitmap(Me.GetType, "prop3.bmp")
            ElseIf szProp3Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgProp3.Image = New Bitmap(szProp3Img)
                Catch ex As Exception
                    imgProp3.Image = New Bitmap(Me.GetType, "prop3.bmp")
                End Try
            End If
        Else
            szProp3Img = "(default)"
            imgProp3.Image = New Bitmap(Me.GetType, "prop3.bmp")
        End If

        If Not String.IsNullOrEmpty(szProp4Img) Then
            If szProp4Img = "(default)" Then
                imgProp4.Image = New Bitmap(Me.GetType, "prop4.bmp")
            ElseIf szProp4Img = "(none)" Then
                'do nothing
            Else
                Try
                    imgProp4.Image = New Bitmap(szProp4Img)
                Catch ex As Exception
                    imgProp4.Image = New Bitmap(Me.GetType, "prop4.bmp")
                End Try
            End If
        Else
            szProp4Img = "(default)"
            imgProp4.Image = New Bitmap(Me.GetType, "prop4.bmp")
        End If

        ' The APU follows a narrower rule. There is no "(default)" case and no embedded image, so
        ' an empty value, "(none)", "(default)" or a path that fails to load all leave imgAPU
        ' blank. Only a loadable file shows a picture.
        If Not String.IsNullOrEmpty(szAPUImg) Then
            If szAPUImg = "(none)" Then
                'do nothing
            Else
                Try
                    imgAPU.Image = New Bitmap(szAPUImg)
                Catch ex As Exception
                    'leave blank
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the report builder modally over this form through its default form instance. The menu
    ''' Print item below does the same.
    ''' </summary>
    Private Sub btnDetailQuickDuePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailQuickDuePrint.Click
        'try to print
        Dim  rb As New ReportBuilder
        ReportBuilder.ShowDialog(Me)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        'try to print
        Dim  rb As New ReportBuilder
        ReportBuilder.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Starts the compiled help file with the "Open" verb, so the program registered for .chm files
    ''' shows it.
    ''' </summary>
    Private Sub HelpContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpContentsToolStripMenuItem.Click
        Dim strAppPath As String
        strAppPath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim p As New Process
        Try
            ' The help file is expected under the machine-wide CommonApplicationData folder, in a
            ' subfolder named ZalvoNia.
            p.StartInfo.FileName = System.IO.Path.Combine(strAppPath, "ZalvoNia\ZalvoNia.chm")
            p.StartInfo.Verb = "Open"
            p.StartInfo.CreateNoWindow = True
            Util.UseDesktopOpener(p.StartInfo)
            p.Start()
        Catch win32ex As System.ComponentModel.Win32Exception
            ' Native error 2 is the Windows file-not-found code. It is the only Win32 failure
            ' reported to the user; other Win32 errors from Start are swallowed silently.
            If win32ex.NativeErrorCode = 2 Then
                MsgBox("Help file ZalvoNia.chm not found.", MsgBoxStyle.Critical)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose a new database location, then reopens the data from it. Cancelling the
    ''' dialog, or a path of ".", leaves the current database in use.
    ''' </summary>
    Private Sub SetNetworkPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetNetworkPathToolStripMenuItem.Click
        Dim np As NetworkPath = New NetworkPath
        If np.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If
        If np.DatabasePath = "." Then
            Return
        End If
        ' Any path containing a double slash of either kind is rejected, so UNC forms such as
        ' \\server\share\data are refused, while a drive-letter path on a mapped drive such as
        ' Z:\data is accepted.
        If np.DatabasePath.Contains("\\") Or np.DatabasePath.Contains("//") Then
            MessageBox.Show("The network path must be MAPPED." & vbCrLf & vbCrLf & "Please MAP the network path and try again.", "Network path invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' The list page is selected before the detail page is removed, so the detail page is not
        ' the active page when it leaves the tab control. The detail page stays removed until
        ' other code adds it back for a newly chosen aircraft.
        ZalvoNiaMainTabCtl.SelectedTab = AircraftListTabPage
        ZalvoNiaMainTabCtl.TabPages.Remove(DetailTabPage)
        OpenFile(np.DatabasePath, True)
    End Sub

    ''' <summary>
    ''' Each entry to the aircraft list resets the window title to the application title from the
    ''' assembly info, re-enables Refresh and rebuilds the list.
    ''' </summary>
    Private Sub AircraftListTabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AircraftListTabPage.Enter
        Me.Text = My.Application.Info.Title
        RefreshToolStripMenuItem.Enabled = True
        RefreshAircraftListView()
    End Sub

    ''' <summary>
    ''' Refresh acts only while the aircraft list page is the selected main tab; on any other page
    ''' the click does nothing.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        If Not ZalvoNiaMainTabCtl.SelectedTab.Equals(AircraftListTabPage) Then
            Return
        End If
        RefreshAircraftListView()
    End Sub

    Private Sub AppExpiredTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        If Not ZalvoNiaMainTabCtl.SelectedTab.Equals(AircraftListTabPage) Then
            Return
        End If
    End Sub

#End Region

#Region " Item Edit/Add/Delete Click Handlers"

#Region " Edit "
    ''' <summary>
    ''' One handler serves the Edit buttons of all ten detail pages. The target page is decided by
    ''' the selected tab, not by which button was the sender.
    ''' </summary>
    Private Sub btnEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeEditItem.Click, btnEng1EditItem.Click, btnEng2EditItem.Click, btnEng3EditItem.Click, btnEng4EditItem.Click, btnProp1EditItem.Click, btnProp2EditItem.Click, btnProp3EditItem.Click, btnProp4EditItem.Click, btnAPUEditItem.Click
        EditSelectedItem()
    End Sub

    ''' <summary>
    ''' Opens CreateItem in edit mode for the single selected row of the active detail page. The
    ''' chosen TabNumber, 1 to 10, drives both the refresh and the reselection afterwards.
    ''' </summary>
    Private Sub EditSelectedItem()
        Dim ci As New CreateItem
        ci.Mode = CreateItem._Mode.K_MODE_EDIT

        Dim selindices As ListView.SelectedListViewItemCollection = Nothing
        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            selindices = AirframeDetailListView.SelectedItems
            ci.TabNumber = 1
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            selindices = Eng1DetailListView.SelectedItems
            ci.TabNumber = 2
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            selindices = Eng2DetailListView.SelectedItems
            ci.TabNumber = 3
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            selindices = Eng3DetailListView.SelectedItems
            ci.TabNumber = 4
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            selindices = Eng4DetailListView.SelectedItems
            ci.TabNumber = 5
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            selindices = Prop1DetailListView.SelectedItems
            ci.TabNumber = 6
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            selindices = Prop2DetailListView.SelectedItems
            ci.TabNumber = 7
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            selindices = Prop3DetailListView.SelectedItems
            ci.TabNumber = 8
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            selindices = Prop4DetailListView.SelectedItems
            ci.TabNumber = 9
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            selindices = APUDetailListView.SelectedItems
            ci.TabNumber = 10
        End If

        ' If no detail page matched, selindices is still Nothing and reading Count throws. The
        ' Catch turns that case into the same "select an item" notice as an empty selection.
        Try
            If selindices.Count = 0 Then
                MsgBox("Please select an item to edit and try again.", MsgBoxStyle.Exclamation, "Notice")
                Return
            End If
        Catch ex As Exception
            MsgBox("Please select an item to edit and try again.", MsgBoxStyle.Exclamation, "Notice")
            Return
        End Try

        If selindices.Count > 1 Then
            MessageBox.Show("Please select a single item to edit and try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim a_comp As ACComponent
        Dim n As Integer
        ' The row's position is captured before the dialog opens, because the refresh below
        ' rebuilds the list. The same index is then reselected, for example row 4 is selected
        ' again after editing row 4.
        n = selindices(0).Index
        ' The row's Tag holds the ACComponent it was built from, and that object is handed to the
        ' dialog to edit.
        a_comp = CType(selindices(0).Tag, ACComponent)
        ci.ComponentInfo = a_comp

        Me.Cursor = Cursors.WaitCursor

        ' The list is rebuilt only when the dialog returns OK. On cancel, the rows are left as
        ' they were and the same index is reselected.
        If ci.ShowDialog(Me) = DialogResult.OK Then
            RefreshActivePageView(ci.TabNumber, 1)
        End If

        Me.Cursor = Cursors.Default

        If n < 0 Then
            Exit Sub
        End If

        ' Scrolls the previously edited row back into view and selects it in the list view that
        ' matches the tab number.
        Select Case ci.TabNumber
            Case 1
                AirframeDetailListView.Items(n).EnsureVisible()
                AirframeDetailListView.Items(n).Selected = True
            Case 2
                Eng1DetailListView.Items(n).EnsureVisible()
                Eng1DetailListView.Items(n).Selected = True
            Case 3
                Eng2DetailListView.Items(n).EnsureVisible()
                Eng2DetailListView.Items(n).Selected = True
            Case 4
                Eng3DetailListView.Items(n).EnsureVisible()
                Eng3DetailListView.Items(n).Selected = True
            Case 5
                Eng4DetailListView.Items(n).EnsureVisible()
                Eng4DetailListView.Items(n).Selected = True
            Case 6
                Prop1DetailListView.Items(n).EnsureVisible()
                Prop1DetailListView.Items(n).Selected = True
            Case 7
                Prop2DetailListView.Items(n).EnsureVisible()
                Prop2DetailListView.Items(n).Selected = True
            Case 8
                Prop3DetailListView.Items(n).EnsureVisible()
                Prop3DetailListView.Items(n).Selected = True
            Case 9
                Prop4DetailListView.Items(n).EnsureVisible()
                Prop4DetailListView.Items(n).Selected = True
            Case 10
                APUDetailListView.Items(n).EnsureVisible()
                APUDetailListView.Items(n).Selected = True
        End Select
    End Sub

#End Region

#Region " Delete "
    ''' <summary>
    ''' Shared Delete handler for all ten detail pages. As with Edit, the selected tab decides which
    ''' list is used.
    ''' </summary>
    Private Sub btnDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirframeDeleteItem.Click, btnEng1DeleteItem.Click, btnEng2DeleteItem.Click, btnEng3DeleteItem.Click, btnEng4DeleteItem.Click, btnProp1DeleteItem.Click, btnProp2DeleteItem.Click, btnProp3DeleteItem.Click, btnProp4DeleteItem.Click, btnAPUDeleteItem.Click
        DeleteSelectedItem()
    End Sub

    ''' <summary>
    ''' Deletes every selected row of the active detail page after a confirmation. When security is
    ''' on, only admin users may delete.
    ''' </summary>
    Private Sub DeleteSelectedItem()
        ' With security off, every user may delete. With security on, any access level other than
        ' admin is refused before any selection is checked.
        If m_bSecurityEnabled And (m_userAccessLevel <> K_ACCESS_LEVEL.admin) Then
            Beep()
            MessageBox.Show("Functionality unavailable to View-Only users.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim selindices As ListView.SelectedListViewItemCollection = Nothing
        Dim ntab As Integer = 0

        If TabControl2.SelectedTab.Equals(DetailAirframeTabPage) Then
            selindices = AirframeDetailListView.SelectedItems
            ntab = 1
        ElseIf TabControl2.SelectedTab.Equals(DetailEng1TabPage) Then
            selindices = Eng1DetailListView.SelectedItems
            ntab = 2
        ElseIf TabControl2.SelectedTab.Equals(DetailEng2TabPage) Then
            selindices = Eng2DetailListView.SelectedItems
            ntab = 3
        ElseIf TabControl2.SelectedTab.Equals(DetailEng3TabPage) Then
            selindices = Eng3DetailListView.SelectedItems
            ntab = 4
        ElseIf TabControl2.SelectedTab.Equals(DetailEng4TabPage) Then
            selindices = Eng4DetailListView.SelectedItems
            ntab = 5
        ElseIf TabControl2.SelectedTab.Equals(DetailProp1TabPage) Then
            selindices = Prop1DetailListView.SelectedItems
            ntab = 6
        ElseIf TabControl2.SelectedTab.Equals(DetailProp2TabPage) Then
            selindices = Prop2DetailListView.SelectedItems
            ntab = 7
        ElseIf TabControl2.SelectedTab.Equals(DetailProp3TabPage) Then
            selindices = Prop3DetailListView.SelectedItems
            ntab = 8
        ElseIf TabControl2.SelectedTab.Equals(DetailProp4TabPage) Then
            selindices = Prop4DetailListView.SelectedItems
            ntab = 9
        ElseIf TabControl2.SelectedTab.Equals(DetailAPUTabPage) Then
            selindices = APUDetailListView.SelectedItems
            ntab = 10
        End If

        If selindices.Count = 0 Then
            MsgBox("Please select at least one item to delete and try again.", MsgBoxStyle.Exclamation, "Notice")
            Exit Sub
        End If

        ' No is the default button, so pressing Enter on the prompt cancels the delete.
        If MessageBox.Show("Delete selected item(s)?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        ' One ACComponent instance serves only as the object that runs DeleteComponent for each
        ' row's ComponentID.
        Dim acmp As ACComponent
        acmp = New ACComponent

        'Delete item
        For Each item As ListViewItem In selindices
            ' A failed delete is reported with the item's ID and skipped, so the remaining rows
            ' are still attempted and the earlier deletions stand.
            Dim ac As ACComponent = CType(item.Tag, ACComponent)
            If Not acmp.DeleteComponent(ac.ComponentID) Then
                MsgBox("Error deleting item Id: " & ac.ComponentID, MsgBoxStyle.Critical, "Item Not Deleted")
                Continue For
            End If

            ' m_bRecordChanged and the title bar are updated only after at least one successful
            ' delete. If every delete fails, neither is touched.
            m_bRecordChanged = True
            SetTitleBarText(True)
        Next

        ' The list is rebuilt once after the loop, even when every delete failed, so it always
        ' matches what is now stored.
        RefreshActivePageView(ntab, 1)

    End Sub
#End Region

#End Region

End Class
