Option Explicit On

Imports Microsoft.Win32

''' <summary>
''' Keeps its registration state in HKLM\Software\Policies\Maintr, using three values:
''' ActiveDirFlags, OwnerSID and SystemSID.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Prefix for each date value the class writes. A date follows it as a 4-digit year, a 2-digit
    ''' month and a 2-digit day. IsApplicationRegistered counts an OwnerSID as registered only if it
    ''' contains this prefix.
    ''' </summary>
    Private Const S_KEY As String = "S-1-5-1-"

    ''' <summary>
    ''' Holds the lowercased code from the most recent OK click, and only btnOK_Click reads it.
    ''' </summary>
    Private m_sSerialNum As String = ""

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When GetUniqueID finds no ActiveDirFlags value, the form is asked to close. The text box is
    ''' still filled, with an empty value in that case.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sUID As String = GetUniqueID()
        If (String.IsNullOrEmpty(sUID)) Then
            MessageBox.Show("ZalvoNia has not been installed." & vbCrLf & vbCrLf & "Application will close.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If
        edSerialNumber.Text = sUID

    End Sub

    ''' <summary>
    ''' Checks a 20-character code against fixed characters and today's day of year, then decodes a
    ''' date from the remaining positions. That date, less 30 days, is written to SystemSID. Nothing
    ''' is written if OwnerSID already holds a value.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim k1 As RegistryKey
        Dim bValidChar As Boolean
        Dim nYear As Integer
        Dim nMonth As Integer
        Dim nDay As Integer
        Dim nDayOfYear As Integer
        Dim sSerialNumber As String
        Dim sYear As String
        Dim sDay As String
        Dim sSysSID As String = ""
        Dim sOwnerSID As String
        Dim sKeyChunk As String
        Dim dt As DateTime

        nDay = 0
        nMonth = 0
        nYear = 0

        Dim today As Date = Date.Now

        ' Get Day of Year 
        nDayOfYear = today.DayOfYear
        ' The day of year is padded to three digits, so day 45 gives "045". These digits must
        ' appear at code positions 16, 18 and 19, so a code passes only on the day of year it
        ' encodes.
        sSerialNumber = String.Format("{0:000}", nDayOfYear)

        m_sSerialNum = edCode.Text

        If String.IsNullOrEmpty(m_sSerialNum) Then
            MessageBox.Show("Please enter the code provided by Dalvotra and try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Lowercasing makes the letter checks below ignore case.
        m_sSerialNum = m_sSerialNum.ToLower

        Try
            ' The key is opened writable because SetValue is called on it later. A missing key
            ' comes back as Nothing and is handled below, while thrown errors are caught here.
            k1 = Registry.LocalMachine.OpenSubKey("Software\Policies\Maintr", True)
        Catch ex As Exception
            MessageBox.Show("ZalvoNia incorrectly installed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If (Equals(k1, Nothing)) Then
            MessageBox.Show("ZalvoNia incorrectly installed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        sOwnerSID = k1.GetValue("OwnerSID")
        If (Not String.IsNullOrEmpty(sOwnerSID)) Then
            MessageBox.Show("ZalvoNia already registered.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The length check has to come first, because the Substring calls reach index 19. A
        ' shorter string would make them throw.
        If (m_sSerialNum.Length() <> 20) Then
            MessageBox.Show("Invalid code entered.  Please try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Each check can only clear the flag, so any number of mismatches leads to one message.
        ' The fixed positions are 0, 2, 3, 4, 7, 9, 11, 12, 14, 15 and 17. Positions 1, 5, 6, 8,
        ' 10 and 13 are free and carry the date.
        bValidChar = True

        If (Not m_sSerialNum.Substring(0, 1) = "c") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(2, 1) = "3") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(3, 1) = "-") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(4, 1) = "m") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(7, 1) = "-") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(9, 1) = "7") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(11, 1) = "-") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(12, 1) = "4") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(14, 1) = "9") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(15, 1) = "-") Then
            bValidChar = False
        End If
        ' With "045", position 16 must be '0', position 18 must be '4' and position 19 must be
        ' '5'.
        If (Not m_sSerialNum.Substring(16, 1) = sSerialNumber.Substring(0, 1)) Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(17, 1) = "e") Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(18, 1) = sSerialNumber.Substring(1, 1)) Then
            bValidChar = False
        End If
        If (Not m_sSerialNum.Substring(19, 1) = sSerialNumber.Substring(2, 1)) Then
            bValidChar = False
        End If

        If Not (bValidChar) Then
            MessageBox.Show("Invalid auth code entered.  Please try again.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Is activation during trial period ?
        sSysSID = k1.GetValue("SystemSID")

        ' The free positions are joined into numbers. Characters 1 and 5 become the third DateTime
        ' argument, 8 and 13 the second, and "20" plus characters 10 and 6 the year, which gives
        ' 2000 to 2099.
        sKeyChunk = m_sSerialNum.Substring(1, 1) & m_sSerialNum.Substring(5, 1)
        sYear = "20" & m_sSerialNum.Substring(10, 1) & m_sSerialNum.Substring(6, 1)
        sDay = m_sSerialNum.Substring(8, 1) & m_sSerialNum.Substring(13, 1)

        Try
            ' The pattern checks do not restrict the free positions to digits, so CType throws on
            ' any other character there.
            nYear = CType(sYear, Integer)
            nDay = CType(sDay, Integer)
            nMonth = CType(sKeyChunk, Integer)
        Catch exTypeConversion As Exception
            MessageBox.Show("Error retrieving registration settings.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            k1.Close()
            Exit Sub
        End Try

        dt = New DateTime
        Try
            ' DateTime takes year, month and day in that order. A second argument outside 1–12, or
            ' a third that does not exist in that month, throws here, for example "00" or "13".
            dt = New DateTime(nYear, nDay, nMonth)
        Catch exDateTime As Exception
            MessageBox.Show("Invalid extension period specified.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            System.Threading.Thread.Sleep(2500)
            Exit Sub
        End Try

        ' The stored date lies 30 days before the decoded one. For example, month 3 day 15 becomes
        ' month 2 day 13 in a non-leap year.
        dt = dt.AddDays(-30.0)

        ' Uses the same layout as OwnerSID: the prefix, then a 4-digit year and a 2-digit month
        ' and day.
        sSysSID = String.Format("{0}{1}{2:00}{3:00}", S_KEY, dt.Year, dt.Month, dt.Day)

        Try
            k1.SetValue("SystemSID", sSysSID)
            k1.Close()
            MessageBox.Show("ZalvoNia expiration date updated.", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Unable to update expiration date!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        k1.Close()

    End Sub

    ''' <summary>
    ''' Writes OwnerSID with today's date, which after this makes btnOK_Click refuse. CreateSubKey
    ''' creates the key if it is missing, so unlike btnOK_Click this does not require an existing
    ''' key.
    ''' </summary>
    Private Sub WriteActivationKey()
        Dim k1 As RegistryKey = Nothing
        Dim sOwnerSID As String

        Try
            k1 = Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")
        Catch ex As Exception
            MessageBox.Show("Error (1) updating activation server. Please report.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If (Equals(k1, Nothing)) Then
            MsgBox("Error updating activation server!  Please report!", MsgBoxStyle.Critical, "ZalvoNia Error!")
            Exit Sub
        End If

        sOwnerSID = ""
        sOwnerSID = String.Format("{0}{1}{2:00}{3:00}", S_KEY, Now.Year, Now.Month, Now.Day)
        k1.SetValue("OwnerSID", sOwnerSID)
        k1.Close()
    End Sub

    ''' <summary>
    ''' Returns False when the clock reads earlier than the executable's last write time, comparing
    ''' year first and then month within the same year. Otherwise it returns True. Days are ignored,
    ''' so an earlier day in the same month still returns True.
    ''' </summary>
    Public Function IsSystemDateSane() As Boolean
        Dim bObviouslyWrongDate As Boolean = True
        Dim sAppPath As String
        Dim sYearLastCompiled As Integer
        Dim sMonthLastCompiled As Integer
        Dim dtLastCompiled As DateTime
        Dim nYearNow As Integer = Now.Year
        Dim nMonthNow As Integer = Now.Month

        sAppPath = Application.ExecutablePath

        dtLastCompiled = System.IO.File.GetLastWriteTime(sAppPath)

        sYearLastCompiled = dtLastCompiled.Year
        sMonthLastCompiled = dtLastCompiled.Month

        ' Check year first ...
        If (nYearNow < sYearLastCompiled) Then
            bObviouslyWrongDate = False
        Else
            If (nYearNow = sYearLastCompiled) And (nMonthNow < sMonthLastCompiled) Then
                bObviouslyWrongDate = False
            End If
        End If

        Return bObviouslyWrongDate
    End Function

    ''' <summary>
    ''' Returns True only when OwnerSID is non-empty and contains S_KEY. The key is closed before
    ''' the string is examined, because the value has already been read by then.
    ''' </summary>
    Public Function IsApplicationRegistered() As Boolean
        Dim bIsRegistered As Boolean = False
        Dim k1 As RegistryKey
        Dim sOwnerSID As String

        Try
            k1 = Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")
        Catch ex As Exception
            MessageBox.Show("Error (4) updating activation server. Please report.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        If (Equals(k1, Nothing)) Then
            MsgBox("Error (5) initializing application context!", MsgBoxStyle.Critical, "ZalvoNia Error!")
            Return bIsRegistered
        End If

        ' Reads through CreateSubKey, so calling this also creates the key if it is absent.
        sOwnerSID = k1.GetValue("OwnerSID")

        k1.Close()

        If (String.IsNullOrEmpty(sOwnerSID)) Then
            Return (False)
        End If

        If (sOwnerSID.Contains(S_KEY)) Then
            bIsRegistered = True
        Else
            bIsRegistered = False
        End If

        Return bIsRegistered
    End Function

    ''' <summary>
    ''' Returns ActiveDirFlags with its letters mapped to digits by ObscureToUnique. It returns
    ''' Nothing when the value is absent or the key cannot be opened. On an exception it also calls
    ''' ExitThread, which ends the message loop.
    ''' </summary>
    Public Function GetUniqueID() As String
        Dim sValue As String = Nothing
        Dim reg As RegistryKey = Nothing

        Try
            reg = Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")
        Catch ex As Exception
            MessageBox.Show("Error (2) updating activation server. Please report." & vbCrLf & vbCrLf & "Application will now close.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.ExitThread()
            Return Nothing
        End Try

        If (Equals(reg, Nothing)) Then
            MsgBox("Error (2) while initializing context!", MsgBoxStyle.Critical, "ZalvoNia Error!")
            Return Nothing
        End If

        ' A key with no values leaves sValue as Nothing, and that is returned unchanged below.
        If (reg.ValueCount > 0) Then
            sValue = reg.GetValue("ActiveDirFlags")
        End If

        If Not (String.IsNullOrEmpty(sValue)) Then
            reg.Close()
            Return ObscureToUnique(sValue)
        End If

        reg.Close()

        Return sValue
    End Function

    ''' <summary>
    ''' Maps the uppercase letters M through V to the digits 0 through 9 in order. All other
    ''' characters, including lowercase letters, pass through unchanged, so "NOQ" becomes "124". The
    ''' order of the replacements does not matter because no digit produced is one of the letters
    ''' being replaced.
    ''' </summary>
    Private Function ObscureToUnique(ByVal sID As String) As String
        Dim sRev As String = Nothing

        If (String.IsNullOrEmpty(sID)) Then
            Return ""
        End If

        sID = sID.Replace("M", "0")
        sID = sID.Replace("N", "1")
        sID = sID.Replace("O", "2")
        sID = sID.Replace("P", "3")
        sID = sID.Replace("Q", "4")
        sID = sID.Replace("R", "5")
        sID = sID.Replace("S", "6")
        sID = sID.Replace("T", "7")
        sID = sID.Replace("U", "8")
        sID = sID.Replace("V", "9")

        sRev = sID

        Return sRev
    End Function

End Class
