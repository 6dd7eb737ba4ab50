' Partial form class that holds application-wide state as Shared fields and carries two startup
' helpers. The Shared fields (connection strings, database paths, the selected aircraft, page and
' record flags) have one copy for every instance, so other classes can reach them through the
' class name. GetMachineIP reads a public web page and cuts the address out of its text.
' CheckAppStatus gates startup on registration and on the days left before renewal, and can end
' the process from either dialog.
Option Strict On
Option Explicit On

Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms.ListViewItem
Imports System.Data
Imports Microsoft.Win32

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form

#Region "Data Declarations"
	Friend WithEvents Eng3DetailListView As gListviewControl.gListView
	Friend WithEvents Eng4DetailListView As gListviewControl.gListView
	Friend WithEvents Prop1DetailListView As gListviewControl.gListView
	Friend WithEvents Prop2DetailListView As gListviewControl.gListView
	Friend WithEvents Prop3DetailListView As gListviewControl.gListView
	Friend WithEvents Prop4DetailListView As gListviewControl.gListView
	Friend WithEvents APUDetailListView As gListviewControl.gListView
	Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ImportZalvoNia2xFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExportAircraftDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents AllAircraftListView As gListviewControl.gListView
	Friend WithEvents AppExpiredTimer As System.Windows.Forms.Timer
	Friend WithEvents AppLoadedTimer As System.Windows.Forms.Timer
	''' <summary>
	''' Declared WithEvents so that Handles clauses can bind to this list's events.
	''' </summary>
	Private WithEvents m_MruList As MruList
	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents txtContents As System.Windows.Forms.TextBox
	Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog

	Private Source As System.Windows.Forms.Control
	Public Shared m_sUserName As String = ""
	Public Shared m_userAccessLevel As K_ACCESS_LEVEL = K_ACCESS_LEVEL.kUndefined
	''' <summary>
	''' Holds only the provider and the "Data Source=" prefix; a database path must be appended
	''' before use.
	''' </summary>
	Public Shared m_SettingsConnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source="

	Public Shared m_bExclusiveUse As Boolean = False

	Public Shared m_PrimaryConnStr As String = String.Empty
	Public Shared m_PrimaryDBPath As String = String.Empty

	Public Shared m_WorkDBPath As String = String.Empty
	Public Shared m_WorkConnStr As String = String.Empty

	Public Shared m_SettingsDBPath As String = String.Empty

	Public Shared m_SelectedAircraft As Aircraft = Nothing
	Public Shared m_nSelectedAircraftID As Integer = 0
	Public Shared m_AircraftList As ArrayList = New ArrayList
	Public Shared m_bAppLoaded As Boolean = False
	Public Shared m_bIgnoreTextChange As Boolean = True
	Public Shared m_bConnectedToDB As Boolean = False
	Public Shared m_bPageLoaded As Boolean = False
	Public Shared m_bRecordChanged As Boolean = False
	Public Shared m_bNewAircraft As Boolean = False
	Public Shared m_bSecurityEnabled As Boolean = False
	Public Shared m_bLastFlightDateChanged As Boolean = False

	Public Shared m_nSortOrder As Integer = 2
	Public Shared m_aircraftModState As K_DATA_MOD_STATE = K_DATA_MOD_STATE.dataModVIEW

	Public Shared MySessionTime As Long = 0
#End Region

#Region " Methods "

	''' <summary>
	''' Returns the public IP shown on an external check page, or "&lt;null&gt;" if any step throws.
	''' </summary>
	Function GetMachineIP() As String

		Dim strIP As String = "<null>"
		Try
			Dim start, [end] As Integer

			Dim wrCheckIP As System.Net.WebRequest = System.Net.WebRequest.Create("http://checkip.dyndns.org/")
			Using response As System.Net.WebResponse = wrCheckIP.GetResponse()
				Using sr As New System.IO.StreamReader(response.GetResponseStream())
					strIP = sr.ReadToEnd()
				End Using

			End Using
			' Adding 9 skips the text "Address: " itself. For example, with that text at index 40
			' and "</body>" at 63, start is 49 and Substring takes 14 characters.
			start = strIP.IndexOf("Address: ") + 9
			[end] = strIP.LastIndexOf("</body>")
			strIP = strIP.Substring(start, [end] - start)
		Catch ex As Exception
			' A failed request, or marker positions that give a negative length, end up here.
			strIP = "<null>"
		End Try

		Return strIP

	End Function

	''' <summary>
	''' Checks are run in this order: remote session, registration, then days remaining.
	''' </summary>
	Private Sub CheckAppStatus()
		Dim bDemo As Boolean = False
		Dim nDays As Integer
		Dim Util As Util

		' Remote sessions skip every check, so no dialog appears there.
		If Support.IsRemoteSession() Then
			Exit Sub
		End If

		If Not Registration.IsApplicationRegistered Then
			Dim Demo As Demo
			Demo = New Demo()
			If Demo.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
				' Environment.Exit ends the process at once, without the form's normal closing
				' sequence.
				Environment.Exit(0)
			End If
		Else
			Util = New Util
			nDays = Util.GetDaysRemaining("ZalvoNia", Application.ProductVersion)
			' Fewer than 16 means 15 or less, including zero or negative counts.
			If nDays < 16 Then
				Dim YearlyRecode As YearlyRecode
				YearlyRecode = New YearlyRecode()
				If YearlyRecode.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
					Environment.Exit(0)
				End If
			Else
				Dim m_KeyName As String
				Dim m_Key As RegistryKey
				Dim m_yrRecodeValue As String
				Dim strFullProductName As String = String.Format("{0}{1}", "ZalvoNia", Application.ProductVersion)
				m_KeyName = String.Format("Software\S4C4F5645\{0}", Util.CreateASCIIProductNameVersionStr(strFullProductName))
				m_Key = Registry.LocalMachine.OpenSubKey(m_KeyName, False)
				m_yrRecodeValue = m_Key.GetValue("YrRecode").ToString

				' The flag is reset only when it holds exactly "1".
				If m_yrRecodeValue.Equals("1") Then
					m_Key.SetValue("YrRecode", "0")
				End If

			End If

		End If
	End Sub
#End Region

End Class
