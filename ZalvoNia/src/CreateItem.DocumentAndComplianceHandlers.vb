' Event handlers for the item form's Documents and Compliance tabs. Document rows hold a
' description in the first column and a stored path in the second; opening one resolves that path
' against the folder of ZalvoNia.m_PrimaryDBPath, while deleting and browsing go through the
' AddItemDocument class and then reload the list. The compliance handlers filter numeric
' keystrokes and lock or unlock fields in confirm-then-edit pairs. They also recompute the
' next-due value and refill install time from ZalvoNia.m_SelectedAircraft, choosing the figure by
' the main window's selected tab and the unit radio button. The TextChanged handlers react to text
' the click handlers set, so those click handlers depend on the current Mode.
#Region "Options / Imports"

Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports LicenseApps
Imports System.Data.Sql

#End Region

Partial Public Class CreateItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' K_MODE_EDIT takes the implicit value 1, so code that compares Mode with the literal 0 is
    ''' testing for K_MODE_ADD.
    ''' </summary>
    Public Enum _Mode
        K_MODE_ADD = 0
        K_MODE_EDIT
    End Enum

#Region "Friend Controls"
#Region "Component Info Tab"
#End Region

#Region "General COMPLIANCE Tab"
#End Region

#Region "Schedule Compliance by DATE Tab"
#End Region

#Region "Schedule Compliance by ITEM Tab"
#End Region

#Region "Schedule Compliance by COMPONENT Tab"
#End Region

#Region "Documents Tab"
#End Region

#End Region

#Region "Private Control Methods"

#Region "Documents Tab"
    

    ''' <summary>
    ''' Opens the first selected document with the shell "Open" verb; the Open button reuses this
    ''' handler. A stored path that starts with K_DOC_RELATIVE_PATH is appended to the database
    ''' folder. Any other path keeps only its file name and is looked up in the Documents folder
    ''' beside the database. For example, with the database in D:\Data, a stored "C:\Old\scan.pdf"
    ''' resolves to "D:\Data\Documents\scan.pdf".
    ''' </summary>
    Private Sub DocumentsListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DocumentsListView.DoubleClick

        Dim selectedItems As ListView.SelectedListViewItemCollection
        selectedItems = Me.DocumentsListView.SelectedItems

        ' Nothing selected stops here; with several rows selected, only the first is opened.
        If selectedItems.Count = 0 Then
            MessageBox.Show("Please select an item to open and try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sDocPath As String = ""

        'Check to see if we are opening an original document in the ZALVONIA Documents/Images folder...
        'Document names can be a MIR_* name, and should still open...
        If selectedItems(0).SubItems(1).Text.StartsWith(K_DOC_RELATIVE_PATH) Then
            ' GetDirectoryName gives no trailing backslash, so the stored relative path supplies
            ' the separator; any doubled separator this produces is collapsed below.
            sDocPath = System.IO.Path.GetDirectoryName(ZalvoNia.m_PrimaryDBPath) & selectedItems(0).SubItems(1).Text
        Else
            'If not, lets open the document from the DataDirectory instead...
            sDocPath = selectedItems(0).SubItems(1).Text
            sDocPath = System.IO.Path.GetDirectoryName(ZalvoNia.m_PrimaryDBPath) & "\Documents\" & System.IO.Path.GetFileName(sDocPath)
        End If

        'Trim double backslashes, if they exist, keeping a leading UNC prefix...
        If sDocPath.StartsWith("\\") Then
            ' Skipping the first character keeps a UNC prefix intact:
            ' "\\srv\share\\Documents\a.pdf" becomes "\" & "\srv\share\Documents\a.pdf", which is
            ' "\\srv\share\Documents\a.pdf".
            sDocPath = "\" & sDocPath.Substring(1).Replace("\\", "\")
        Else
            ' Replace makes one left-to-right pass, turning each adjacent pair of backslashes into
            ' one.
            sDocPath = sDocPath.Replace("\\", "\")
        End If

        Dim docViewer As New Process

        Try

            ' The busy cursor shows while the associated program launches; it is reset after the
            ' Try block whether the launch succeeds or a Win32 error is reported.
            Me.Cursor = Cursors.AppStarting
            docViewer.StartInfo.FileName = sDocPath
            docViewer.StartInfo.Verb = "Open"
            docViewer.StartInfo.CreateNoWindow = True
            ' StartInfo passes through Util.UseDesktopOpener after the file name and verb are set
            ' and before Start, so that call sees the final path.
            Util.UseDesktopOpener(docViewer.StartInfo)
            docViewer.Start()


        Catch ex As System.ComponentModel.Win32Exception

            Me.Cursor = Cursors.Default

            ' Only Win32Exception is caught here; native code 2 gets a friendly "not found"
            ' message naming the resolved path, and every other code shows the system text.
            Select Case ex.NativeErrorCode

                Case 2 ' System cannot find the file specified...
                    MessageBox.Show("Selected document [" & docViewer.StartInfo.FileName & "] not found.", "Document Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case Else
                    MessageBox.Show(ex.Message, "Error Opening Attached Document", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Accepts a drag only when it carries files from the shell, showing the Copy effect; anything
    ''' else is refused with None.
    ''' </summary>
    Private Sub DocumentsListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DocumentsListView.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Removes the library entry for exactly one selected row; zero or several selected rows are
    ''' rejected. The confirmation defaults to No (Button2). The row's first-column text, which is
    ''' the description added by the browse handler, is passed with the component ID as the key to
    ''' DeleteDocument.
    ''' </summary>
    Private Sub btnDeleteDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteDocument.Click
        Dim selectedItems As ListView.SelectedListViewItemCollection
        selectedItems = Me.DocumentsListView.SelectedItems

        If selectedItems.Count <> 1 Then
            MessageBox.Show("Please select a document from the list and try again.", "No Document Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If MessageBox.Show("Remove selected item from the library?" & vbCrLf & " (The actual document will not be deleted.)", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        Dim addDocument As New AddItemDocument
        If Not addDocument.DeleteDocument(Me.ComponentInfo.ComponentID, selectedItems(0).Text) Then

            MessageBox.Show("Error deleting selected document.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else

            ' The removed row was the selection, so both buttons that act on a selection are
            ' disabled before the list is reloaded.
            btnDeleteDocument.Enabled = False
            btnOpenDocument.Enabled = False

            RefreshDocumentsListView()

        End If

    End Sub

    ''' <summary>
    ''' Delegates to the double-click handler, which ignores sender, so both paths open exactly the
    ''' same document.
    ''' </summary>
    Private Sub btnOpenDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenDocument.Click
        Me.DocumentsListView_DoubleClick(sender, e)
    End Sub

#End Region

#Region "Compliance Tab"

    ''' <summary>
    ''' Shared KeyPress filter for the numeric compliance boxes. Digits and control keys such as
    ''' Backspace pass through. The locale decimal separator is accepted once, so typing it into
    ''' "3.5" is rejected. A minus is accepted only into an empty box, so "-" typed into "12" is
    ''' suppressed even with the caret at the start. Only keystrokes are filtered; text set in code
    ''' or pasted is not checked here.
    ''' </summary>
    Private Sub edNumericData_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edCompGen_LOP.KeyPress, edCompGen_InstallTime.KeyPress, edCompGen_SinceOH.KeyPress, edCompGen_SinceNew.KeyPress, edAccumUsage.KeyPress, edItemGen_Interval.KeyPress, edItemGen_NextDue.KeyPress, edItemGen_InstalledCW.KeyPress, edCompGen_TOPAtInstall.KeyPress

        If Char.IsDigit(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Then

            'Do not restrict characters that are Digits, or control characters, like DEL or BackSpace

        ElseIf e.KeyChar = ZalvoNia.m_sDecimalSep And DirectCast(sender, TextBox).Text.IndexOf(ZalvoNia.m_sDecimalSep) = -1 Then

            'Do not restrict the input of the decimal symbol, but Only Allow one...

        ElseIf e.KeyChar = "-" And DirectCast(sender, TextBox).Text.IndexOf("-") = -1 Then

            'Only allow a "minus" sign to be the FIRST character
            If DirectCast(sender, TextBox).Text.Length > 0 Then

                ' A minus reaching this point has no earlier minus, but the box is not empty, so
                ' it is dropped.
                e.Handled = True

            End If

        Else

            'Suppress other key input... 
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Unlocks the date-tab life-of-part box only after confirmation, with No as the default; its
    ''' Leave handler relocks it as soon as focus moves away.
    ''' </summary>
    Private Sub btnCompDate_EditLifeOfPart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompDate_EditLifeOfPart.Click

        If MessageBox.Show("Caution: Changing the Life of Part will alter the data entered." & vbCrLf & vbCrLf & "Do you wish to continue?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.edCompDate_LOP.ReadOnly = False
        Me.edCompDate_LOP.Focus()

    End Sub

    ''' <summary>
    ''' Read-only is restored every time focus leaves, so each edit needs a fresh unlock.
    ''' </summary>
    Private Sub edCompGen_LOP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCompGen_LOP.Leave
        Me.edCompGen_LOP.ReadOnly = True
    End Sub

    Private Sub edCompDate_LOP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCompDate_LOP.Leave
        Me.edCompDate_LOP.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Lets the user pick any file, then hands the component ID and chosen path to the
    ''' AddItemDocument dialog. Cancelling either the file dialog or that dialog leaves the list
    ''' unchanged. On OK a row of the dialog's description and name is added, and then the list is
    ''' reloaded.
    ''' </summary>
    Private Sub btnBrowseDocuments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseDocuments.Click
        Me.OpenFileDlg.Filter = "All Files(*.*)|*.*"
        Dim fileToAdd As String = ""

        Dim drForm As AddItemDocument

        If Me.OpenFileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        fileToAdd = Me.OpenFileDlg.FileName
        drForm = New AddItemDocument

        drForm.ComponentID = Me.ComponentInfo.ComponentID
        drForm.OriginalDocumentName = fileToAdd

        If drForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim newItem As ListViewItem = Me.DocumentsListView.Items.Add(drForm.DocDesc)
            newItem.SubItems.Add(drForm.DocName)

            Me.RefreshDocumentsListView()

        End If
    End Sub

    ''' <summary>
    ''' Next due is installed plus interval, each parsed by Util.NullSafeDouble with 0 as the
    ''' fallback; for example, 1200.5 and 100 give 1300.5, shown with one decimal and the culture's
    ''' grouping. Because it runs on each change to either input, a value typed directly into the
    ''' next-due box is overwritten on the next edit of either input.
    ''' </summary>
    Private Sub edItemGen_InstallOrInterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edItemGen_Interval.TextChanged, edItemGen_InstalledCW.TextChanged

        Dim dInst As Double = 0
        Dim dInterval As Double = 0
        Dim dDue As Double = 0

        dInst = Util.NullSafeDouble(edItemGen_InstalledCW.Text, 0)
        dInterval = Util.NullSafeDouble(edItemGen_Interval.Text, 0)

        dDue = dInst + dInterval
        Me.edItemGen_NextDue.Text = String.Format("{0:N1}", dDue)

    End Sub

    ''' <summary>
    ''' Relocks the interval once focus leaves, pairing with the edit button below.
    ''' </summary>
    Private Sub edItemGen_Interval_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edItemGen_Interval.Leave
        Me.edItemGen_Interval.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Same confirm-then-unlock pattern as the life-of-part button, with No as the default answer.
    ''' </summary>
    Private Sub btnItemGen_EditInterval_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemGen_EditInterval.Click

        If MessageBox.Show("Caution: Changing the Interval will alter the data entered." & vbCrLf & vbCrLf & "Do you wish to continue?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.edItemGen_Interval.ReadOnly = False
        Me.edItemGen_Interval.Focus()

    End Sub

    ''' <summary>
    ''' Marks the part as replaced. The usage counters are zeroed using the locale separator, giving
    ''' "0.0" or "0,0", and since-overhaul is locked. Install time is then copied from the aircraft
    ''' figure for the main window's selected tab and the checked unit. Tab numbers outside 1 to 10
    ''' leave install time unchanged for hours and cycles. RIN and landings always use airframe
    ''' values, whatever the tab.
    ''' </summary>
    Private Sub radioCompGen_Replaced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCompGen_Replaced.Click

        ' If this changes the text, the TOP TextChanged handler runs, but with Replaced checked in
        ' add mode it returns without touching other boxes.
        Me.edCompGen_TOPAtInstall.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
        Me.edCompGen_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
        Me.edCompGen_SinceOH.ReadOnly = True

        Me.edCompGen_SinceNew.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
        Me.edAccumUsage.Text = "0" + ZalvoNia.m_sDecimalSep + "0"

        Dim _SelectedTabNum As Integer = ZalvoNia.GetSelectedTabNumber()

        If radioHours.Checked = True Then

            Select Case _SelectedTabNum

                Case 1 'AF
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeHours)
                Case 2 'ENG1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng1Hours)
                Case 3 'ENG2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng2Hours)
                Case 4 'ENG3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng3Hours)
                Case 5 'ENG4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng4Hours)
                Case 6 'PROP1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop1Hours)
                Case 7 'PROP2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop2Hours)
                Case 8 'PROP3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop3Hours)
                Case 9 'PROP4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop4Hours)
                Case 10 'APU
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.APUHours)
            End Select


        End If

        If radioCycles.Checked = True Then

            Select Case _SelectedTabNum

                Case 1 'AF
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeCycles)
                Case 2 'ENG1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng1Cycles)
                Case 3 'ENG2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng2Cycles)
                Case 4 'ENG3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng3Cycles)
                Case 5 'ENG4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng4Cycles)
                Case 6 'PROP1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop1Cycles)
                Case 7 'PROP2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop2Cycles)
                Case 8 'PROP3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop3Cycles)
                Case 9 'PROP4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop4Cycles)
                Case 10 'APU
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.APUCycles)
            End Select


        End If

        ' Evaluated after the hours and cycles blocks, so if more than one unit radio reads
        ' checked, the last matching block sets the text.
        If radioRIN.Checked = True Then
            Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeRIN)
        End If

        If radioLandings.Checked = True Then
            Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeLandings)
        End If

        ' A non-empty serial number means a serialized part is being replaced, so the user may
        ' jump straight to that box; answering No keeps focus where it is.
        If String.IsNullOrEmpty(Me.edSerialNum.Text) = False Then
            Dim resp As Windows.Forms.DialogResult
            resp = MessageBox.Show("You are replacing a serialized part. Would you like to enter a new serial number for this part?", "Notice", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If resp = Windows.Forms.DialogResult.Yes Then
                Me.edSerialNum.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the part as overhauled. Unlike Replaced, since-overhaul stays editable and receives
    ''' focus, since-new is not zeroed here, and no serial prompt appears. Zeroing TOP can trigger
    ''' the TOP TextChanged handler, which in add mode with this radio checked copies TOP into
    ''' since-overhaul and clears since-new.
    ''' </summary>
    Private Sub radioCompGen_OH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCompGen_OH.Click

        Me.edCompGen_TOPAtInstall.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
        Me.edCompGen_SinceOH.ReadOnly = False

        Me.edCompGen_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
        Me.edAccumUsage.Text = "0" + ZalvoNia.m_sDecimalSep + "0"

        Dim _SelectedTabNum As Integer = ZalvoNia.GetSelectedTabNumber()

        If radioHours.Checked = True Then

            Select Case _SelectedTabNum

                Case 1 'AF
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeHours)
                Case 2 'ENG1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng1Hours)
                Case 3 'ENG2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng2Hours)
                Case 4 'ENG3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng3Hours)
                Case 5 'ENG4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng4Hours)
                Case 6 'PROP1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop1Hours)
                Case 7 'PROP2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop2Hours)
                Case 8 'PROP3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop3Hours)
                Case 9 'PROP4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop4Hours)
                Case 10 'APU
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.APUHours)
            End Select


        End If

        If radioCycles.Checked = True Then

            Select Case _SelectedTabNum

                Case 1 'AF
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeCycles)
                Case 2 'ENG1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng1Cycles)
                Case 3 'ENG2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng2Cycles)
                Case 4 'ENG3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng3Cycles)
                Case 5 'ENG4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Eng4Cycles)
                Case 6 'PROP1
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop1Cycles)
                Case 7 'PROP2
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop2Cycles)
                Case 8 'PROP3
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop3Cycles)
                Case 9 'PROP4
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.Prop4Cycles)
                Case 10 'APU
                    Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.APUCycles)
            End Select


        End If

        If radioRIN.Checked = True Then
            Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeRIN)
        End If

        If radioLandings.Checked = True Then
            Me.edCompGen_InstallTime.Text = String.Format("{0:N1}", ZalvoNia.m_SelectedAircraft.AirframeLandings)
        End If


        Me.edCompGen_SinceOH.Focus()

    End Sub

    ''' <summary>
    ''' Toggles the general-tab overhaul/replace choice. If either radio is checked, both are
    ''' disabled; otherwise both are enabled. In both branches both are unchecked, and
    ''' since-overhaul is zeroed and made read-only, so a second click undoes the first.
    ''' </summary>
    Private Sub btnCompGen_Comply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompGen_Comply.Click

        If (Me.radioCompGen_OH.Checked = True) Or (Me.radioCompGen_Replaced.Checked = True) Then
            Me.radioCompGen_Replaced.Enabled = False
            Me.radioCompGen_OH.Enabled = False

            Me.radioCompGen_Replaced.Checked = False
            Me.radioCompGen_OH.Checked = False

            Me.edCompGen_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
            Me.edCompGen_SinceOH.ReadOnly = True
        Else
            Me.radioCompGen_Replaced.Enabled = True
            Me.radioCompGen_OH.Enabled = True

            Me.radioCompGen_Replaced.Checked = False
            Me.radioCompGen_OH.Checked = False

            Me.edCompGen_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
            Me.edCompGen_SinceOH.ReadOnly = True
        End If

    End Sub

    ''' <summary>
    ''' Date-tab version of the same toggle, except that enabling the radios also preselects
    ''' Replaced, and since-overhaul is switched with Enabled rather than ReadOnly. Setting Checked
    ''' in code does not raise Click, so the state the Replaced click handler would set is applied
    ''' here directly.
    ''' </summary>
    Private Sub btnCompDate_Comply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompDate_Comply.Click

        If (Me.radioCompDate_OH.Checked = True) Or (Me.radioCompDate_Replaced.Checked = True) Then
            Me.radioCompDate_Replaced.Enabled = False
            Me.radioCompDate_OH.Enabled = False

            Me.radioCompDate_Replaced.Checked = False
            Me.radioCompDate_OH.Checked = False

            Me.edCompDate_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
            Me.edCompDate_SinceOH.Enabled = False
        Else
            Me.radioCompDate_Replaced.Enabled = True
            Me.radioCompDate_OH.Enabled = True

            Me.radioCompDate_Replaced.Checked = True
            Me.radioCompDate_OH.Checked = False

            Me.edCompDate_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
            Me.edCompDate_SinceOH.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only Overhaul makes the date-tab since-overhaul value enterable.
    ''' </summary>
    Private Sub radioCompDate_OH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCompDate_OH.Click
        Me.edCompDate_SinceOH.Enabled = True
    End Sub

    ''' <summary>
    ''' Replacement zeroes and disables since-overhaul, the same state the Comply toggle leaves it
    ''' in.
    ''' </summary>
    Private Sub radioCompDate_Replaced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCompDate_Replaced.Click
        Me.edCompDate_SinceOH.Text = "0" + ZalvoNia.m_sDecimalSep + "0"
        Me.edCompDate_SinceOH.Enabled = False
    End Sub

    Private Sub edAccumUsage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edAccumUsage.TextChanged

        ' The literal 0 is the value of K_MODE_ADD.
        If Me.Mode = 0 Then

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' In add mode with Overhaul checked, each change to time-on-part at install is mirrored into
    ''' since-overhaul and since-new is cleared; for example, typing 350.0 gives a since-overhaul of
    ''' 350.0 and an empty since-new. In add mode with Replaced or neither radio checked, and in
    ''' edit mode, this handler changes nothing.
    ''' </summary>
    Private Sub edCompGen_TOPAtInstall_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCompGen_TOPAtInstall.TextChanged

        If Me.Mode = CreateItem._Mode.K_MODE_ADD And Me.radioCompGen_Replaced.Checked = True Then

            Exit Sub

        ElseIf Me.Mode = CreateItem._Mode.K_MODE_ADD And Me.radioCompGen_OH.Checked = True Then

            Me.edCompGen_SinceOH.Text = Me.edCompGen_TOPAtInstall.Text
            Me.edCompGen_SinceNew.Text = ""

        ElseIf Me.Mode = CreateItem._Mode.K_MODE_ADD Then

            Exit Sub

        End If

    End Sub
#End Region


    ''' <summary>
    ''' Leaving the reference-number box always sends focus to the item description, whatever
    ''' control the user was moving to.
    ''' </summary>
    Private Sub edInsRefNum_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edInsRefNum.Leave
        Me.edItemDesc.Focus()
    End Sub
#End Region

End Class
