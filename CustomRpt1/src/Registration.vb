Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic
Imports Microsoft.Win32

''' <summary>
''' Runs a registration dialog and the trial and activation checks around it, keeping all state as
''' values under one HKEY_LOCAL_MACHINE subkey. On load it shows a date-based machine code and a
''' per-machine serial that GetUniqueID creates once and keeps in obscured form in the registry. The
''' user types an authorization code, and btnOK_Click compares it with CalculateMachineAuthCode,
''' which is derived from that same serial. A matching code also carries a day of year and a year
''' giving an expiry, which WriteActivationKey stores with an IsValid flag. GetRemainingDemoDays,
''' GetRemainingActiveDays and IsApplicationRegistered later read those values back; the first two
''' begin with IsSystemDateSane.
''' </summary>
Public Class Registration
    ''' <summary>
    ''' Prefix on every date stored in SystemSID and OwnerSID; the day counters strip it before
    ''' parsing, and IsApplicationRegistered requires it.
    ''' </summary>
    Private Const S_KEY As String = "S-1-5-1-"

    'Machine Info
    Private m_sMachineID As String = ""
    ''' <summary>
    ''' Serial shown on the form, filled on load from GetUniqueID; empty or Nothing if that call
    ''' failed.
    ''' </summary>
    Private m_sSerialNum As String = ""
    ''' <summary>
    ''' Expiry parsed from an accepted code in btnOK_Click and written by WriteActivationKey; it
    ''' holds the default Date until a code is accepted.
    ''' </summary>
    Dim m_dtExpireDate As New Date

    'Encryption
    Public skey As New Encryption.Data("ENCRYPTION-KEY-PLACEHOLDER")        'A key is required! DO NOT DELETE THIS LINE!
    Public hash As New Encryption.Hash(Encryption.Hash.Provider.SHA512)

    ''' <summary>
    ''' Returns the executable's last write time as a four-digit year followed by a two-digit month,
    ''' so month 3 of year Y yields Y followed by "03".
    ''' </summary>
    Private Function BuildDate() As String
        Dim dt As Date = Nothing
        Dim FolderPath As String = Nothing
        Dim DateStr As String = Nothing

        FolderPath = Application.ExecutablePath
        dt = System.IO.File.GetLastWriteTime(FolderPath)
        DateStr = String.Format("{0:0000}{1:00}", dt.Year, dt.Month)

        Return DateStr
    End Function

    ''' <summary>
    ''' Records activation: OwnerSID gets S_KEY followed by the expiry as yyyyMMdd, and IsValid gets
    ''' True, which the registry stores as the string "True" that IsApplicationRegistered compares
    ''' ignoring case. It must run after btnOK_Click sets m_dtExpireDate, or the default Date is
    ''' written.
    ''' </summary>
    Private Sub WriteActivationKey()
        Dim regKey As Microsoft.Win32.RegistryKey = Nothing
        Dim strSID As String
        Dim strData As String

        Try
            ' CreateSubKey opens the key if it exists and creates it otherwise; it needs write
            ' access to HKEY_LOCAL_MACHINE, and without that the Catch reports and returns without
            ' writing.
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")

        Catch ex As Exception
            MessageBox.Show("Error (1) updating activation server." & _
                            " Please report to Tech Support at 800.555.0100.", _
                            "Error", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

            Exit Sub
        End Try

        If regKey.Equals(Nothing) = True Then
            MsgBox("Error updating activation server!  Please report to" & _
                   " Tech Support at 800.555.0100.", _
                   MsgBoxStyle.Critical, "ZalvoNia Error!")

            Exit Sub
        End If

        strData = ""

        ' The 00 formats pad month and day to two digits, so the day counters can slice fixed
        ' positions after removing S_KEY.
        strData = String.Format("{0}{1}{2:00}{3:00}", S_KEY, _
                                m_dtExpireDate.Year, _
                                m_dtExpireDate.Month, _
                                m_dtExpireDate.Day)

        strSID = strData
        regKey.SetValue("OwnerSID", strSID)
        regKey.SetValue("IsValid", True)
        regKey.Close()

    End Sub

    ''' <summary>
    ''' Compares only the year and month of the clock with the executable's last write time. A clock
    ''' showing month 4 when the file was written in month 5 of the same year returns False, while
    ''' any day within the same month passes.
    ''' </summary>
    Public Function IsSystemDateSane() As Boolean
        Dim ret As Boolean = True
        Dim nYear_Now, nMonth_Now, nYear_Accessed, nMonth_Accessed As Integer

        Dim dt As Date = Nothing
        Dim FolderPath As String = Nothing

        nYear_Now = Now.Year
        nMonth_Now = Now.Month


        FolderPath = Application.ExecutablePath
        dt = System.IO.File.GetLastWriteTime(FolderPath)

        nYear_Accessed = dt.Year
        nMonth_Accessed = dt.Month

        If nYear_Now < nYear_Accessed Then
            ret = False

        ElseIf nYear_Now = nYear_Accessed And nMonth_Now < nMonth_Accessed Then
            ret = False
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Returns the machine serial as XXXX-XXXX-XXXX-XXXX. The first call stores it under
    ''' ActiveDirFlags in obscured form and later calls read it back, so the value stays fixed for
    ''' the machine until that registry value is removed. If the key cannot be opened, the whole
    ''' process ends rather than returning.
    ''' </summary>
    Public Function GetUniqueID() As String
        Dim ID As String = Nothing
        Dim regKey As Microsoft.Win32.RegistryKey = Nothing

        Try
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")

        Catch ex As Exception
            MessageBox.Show("You don't appear to have the correct permissions." & _
                            "  Please run this application" & _
                            vbCrLf & "As Administrator.   (For assistance, contact Dalvotra at 800.555.0100.)" & vbCrLf & vbCrLf & _
                            "Application will now close.", _
                "Error", MessageBoxButtons.OK, _
                MessageBoxIcon.Error)

            Environment.Exit(0)
            Return Nothing
        End Try

        If regKey.Equals(Nothing) = True Then
            MessageBox.Show("Error (2) while initializing context!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If

        ' GetValue is only attempted when the key holds values; a freshly created, empty key goes
        ' straight to generating a new serial.
        If regKey.ValueCount > 0 Then
            ID = CStr(regKey.GetValue("ActiveDirFlags"))
        End If

        If String.IsNullOrEmpty(ID) = False Then
            regKey.Close()

            Return ObscureToUnique(ID)
        End If

        ' A new serial is the first 16 hex digits of a fresh GUID, upper-cased and grouped by
        ' fours, so digits 0123456789abcdef become 0123-4567-89AB-CDEF.
        Dim MyGuid As System.Guid
        MyGuid = System.Guid.NewGuid()
        ID = MyGuid.ToString
        ID = ID.Replace("-", "")
        ID = ID.Substring(0, 16)
        ID = ID.ToUpper
        ID = ID.Substring(0, 4) & "-" & ID.Substring(4, 4) & "-" & ID.Substring(8, 4) & "-" & ID.Substring(12, 4)

        regKey.SetValue("ActiveDirFlags", UniqueToObscure(ID))
        regKey.Close()

        Return ID
    End Function

    ''' <summary>
    ''' Swaps each digit 0 to 9 for a letter M to V and leaves A to F and dashes as they are, so
    ''' "12AB" is stored as "NOAB". The serial holds only hex digits and dashes, so none of M to V
    ''' appear beforehand, and ObscureToUnique can undo the swap exactly.
    ''' </summary>
    Private Function UniqueToObscure(ByVal sID As String) As String
        If String.IsNullOrEmpty(sID) Then
            Return ""
        End If

        Dim ret As String = Nothing

        sID = sID.Replace("0", "M")
        sID = sID.Replace("1", "N")
        sID = sID.Replace("2", "O")
        sID = sID.Replace("3", "P")
        sID = sID.Replace("4", "Q")
        sID = sID.Replace("5", "R")
        sID = sID.Replace("6", "S")
        sID = sID.Replace("7", "T")
        sID = sID.Replace("8", "U")
        sID = sID.Replace("9", "V")

        ret = sID

        Return ret
    End Function

    ''' <summary>
    ''' Inverse of UniqueToObscure; the replacements run one after another without interfering,
    ''' because no digit produced here is a letter still to be replaced.
    ''' </summary>
    Private Function ObscureToUnique(ByVal sID As String) As String
        Dim ret As String = Nothing


        If String.IsNullOrEmpty(sID) Then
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

        ret = sID

        Return ret
    End Function

    ''' <summary>
    ''' Builds the displayed machine code from today's short date in the current culture: separators
    ''' are removed and the characters reversed, so text 12/3/45 becomes 12345 and then 54321, which
    ''' is then wrapped in a fixed prefix and suffix. The serial from GetUniqueID is shown next to
    ''' it and is the value the expected authorization code is derived from.
    ''' </summary>
    Private Sub Registration_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Dim reversed_chars() As Char

        'Build Machine ID From Current Date
        m_sMachineID = Now.ToShortDateString
        m_sMachineID = m_sMachineID.Replace("/", "")
        m_sMachineID = m_sMachineID.Replace("-", "")
        m_sMachineID = m_sMachineID.Replace(".", "")
        reversed_chars = m_sMachineID.ToCharArray
        Array.Reverse(reversed_chars)
        m_sMachineID = New String(reversed_chars)

        'Extract unique system ID.
        m_sSerialNum = GetUniqueID()
        If String.IsNullOrEmpty(m_sSerialNum) Then
            MessageBox.Show("Unable to get machine serial number!", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        edMachineID.Text = "D35" & m_sMachineID & "A2"
        edSerialNum.Text = m_sSerialNum

        edMaskedAuthCode.Focus()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts the typed code only if it matches and yields an expiry within the next year. With
    ''' literals included, the code must be 29 characters: positions 0 to 18 must equal
    ''' CalculateMachineAuthCode, positions 20 to 22 hold a day of year, and positions 26 to 27 hold
    ''' a two-digit year; the other positions are not checked.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Excluding prompts and literals makes Text empty when nothing was typed, even though the
        ' mask's separators would otherwise be present.
        edMaskedAuthCode.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim sStr As String = edMaskedAuthCode.Text
        If String.IsNullOrEmpty(sStr) Then
            Beep()
            errMsg.SetError(edMaskedAuthCode, "Authorization code required")
            Exit Sub
        Else
            errMsg.SetError(edMaskedAuthCode, "")
        End If
        ' Literals are switched back on so that the length check and substring positions below
        ' count the mask's separators.
        edMaskedAuthCode.TextMaskFormat = MaskFormat.IncludeLiterals

        My.Computer.Registry.CurrentUser.GetSubKeyNames()

        Dim CorrectAuthCode As String = CalculateMachineAuthCode()
        ' In Visual Basic, comparing a String with Nothing is also true for an empty string, so
        ' both cases stop the handler here.
        If CorrectAuthCode = Nothing Then
            Exit Sub
        End If

        Dim UserEnteredAuthCode As String = GetUserEnteredAuthCode()
        If UserEnteredAuthCode = Nothing Then
            Exit Sub
        End If

        If UserEnteredAuthCode.Length <> 29 Then
            MessageBox.Show("Invalid authorization code entered (101)." & vbCrLf & _
                            "Please try again.", "Invalid Authorization Code", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim StrToCheck As String = UserEnteredAuthCode.Substring(0, 19)

        Dim YY As Integer = 0

        Try
            ' CInt throws on non-numeric text, which lands in the Catch and rejects the code.
            YY = CInt(UserEnteredAuthCode.Substring(26, 2))

        Catch
            MessageBox.Show("Invalid authorization code entered (102)." & vbCrLf & _
                            "Confirm code and try again.", "Invalid Authorization Code", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        Dim DD As Integer = 0

        Try
            ' Three digits allow day numbers up to 366 for leap years; 000 or anything above 366
            ' is rejected.
            DD = CInt(UserEnteredAuthCode.Substring(20, 3))

            'Should be 1 - 366
            If DD > 366 Or DD < 1 Then
                MessageBox.Show("Invalid authorization code entered (103)." & vbCrLf & _
                        "Confirm code and try again.", "Invalid Authorization Code", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("Invalid authorization code entered (104)." & vbCrLf & _
                "Confirm code and try again.", "Invalid Authorization Code", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        'Now, check if CorrectAuthCode & UserEnteredAuthCode match.
        If CorrectAuthCode.Equals(StrToCheck) = True Then
            ' The expiry is January 1 of year 2000 plus YY, moved forward by DD minus one days, so
            ' DD 032 gives February 1 of that year.
            Dim StartDate As Date = CDate(String.Format("#1/1/20{0:00}#", YY))
            m_dtExpireDate = StartDate.AddDays(DD - 1)

            ' TimeSpan.Days truncates toward zero, so an expiry less than a full day away counts
            ' as 0 and is refused; only expiries 1 to 365 whole days ahead are accepted.
            Dim ts As TimeSpan = m_dtExpireDate.Subtract(Date.Now)
            If ts.Days > 365 Or ts.Days < 1 Then

                Dim errMsg38 As String = String.Format("Invalid authorization code entered (105-{0:0000}).", ts.Days)
                MessageBox.Show(errMsg38 & vbCrLf & _
                                "Confirm code and try again.", "Invalid Authorization Code", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' WriteActivationKey reads the expiry from m_dtExpireDate, so it must have been set
            ' above first.
            WriteActivationKey()
            MessageBox.Show("Thank you for registering this copy of ZalvoNia™.", "Registration Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Setting DialogResult closes a form shown with ShowDialog and hands OK to the caller.
            Me.DialogResult = DialogResult.OK

        Else
            MessageBox.Show("Invalid authorization code entered (106)." & vbCrLf & _
                            "Please try again.", "Invalid Authorization Code", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Derives the expected first 19 characters of the code from the serial: it reverses it, drops
    ''' the dashes, moves the first eight characters after the last eight, regroups by fours, then
    ''' passes each character through a fixed substitution. Traced on ABCD-EF01-2345-6789: reversing
    ''' and stripping gives 9876543210FEDCBA, the rotation gives 10FEDCBA98765432, and regrouping
    ''' gives 10FE-DCBA-9876-5432 before substitution.
    ''' </summary>
    Private Function CalculateMachineAuthCode() As String
        Dim ret As String = Nothing
        Dim UniqueID As String = GetUniqueID()

        Dim reversed_chars() As Char = UniqueID.ToCharArray
        Array.Reverse(reversed_chars)
        UniqueID = New String(reversed_chars)
        UniqueID = UniqueID.Replace("-", "")

        Dim BigString As String = UniqueID.Substring(8) & UniqueID.Substring(0, 8)

        'Reconstitute the dashes
        UniqueID = BigString
        UniqueID = UniqueID.Substring(0, 4) & "-" & _
                   UniqueID.Substring(4, 4) & "-" & _
                   UniqueID.Substring(8, 4) & "-" & _
                   UniqueID.Substring(12, 4)
        BigString = UniqueID

        'Clear for reuse
        Array.Clear(reversed_chars, 0, reversed_chars.Length)

        BigString = BigString.ToUpper
        reversed_chars = BigString.ToCharArray
        UniqueID = ""
        For nCount As Integer = 0 To reversed_chars.Length - 1

            ' Each hex digit maps to another hex digit and dashes are kept, so the result keeps
            ' the 4-4-4-4 shape; Equals in btnOK_Click is case-sensitive, so the typed characters
            ' must match exactly.
            Select Case reversed_chars(nCount)

                Case "0"c : UniqueID = UniqueID & "6"
                Case "1"c : UniqueID = UniqueID & "9"
                Case "2"c : UniqueID = UniqueID & "F"
                Case "3"c : UniqueID = UniqueID & "D"
                Case "4"c : UniqueID = UniqueID & "1"
                Case "5"c : UniqueID = UniqueID & "A"
                Case "6"c : UniqueID = UniqueID & "3"
                Case "7"c : UniqueID = UniqueID & "E"
                Case "8"c : UniqueID = UniqueID & "4"
                Case "9"c : UniqueID = UniqueID & "7"
                Case "A"c : UniqueID = UniqueID & "5"
                Case "B"c : UniqueID = UniqueID & "0"
                Case "C"c : UniqueID = UniqueID & "2"
                Case "D"c : UniqueID = UniqueID & "B"
                Case "E"c : UniqueID = UniqueID & "8"
                Case "F"c : UniqueID = UniqueID & "C"
                Case "-"c : UniqueID = UniqueID & "-"
                Case Else : UniqueID = UniqueID & reversed_chars(nCount).ToString
            End Select
        Next

        ret = UniqueID

        Return ret
    End Function

    '-------------------------------------------------------------------
    'Returns # of days remaining.
    '-------------------------------------------------------------------
    Public Function GetRemainingDemoDays() As Integer
        Dim regKey As Microsoft.Win32.RegistryKey = Nothing
        Dim tsDate1, tsDate2 As Date
        Dim nResult As Integer = 0
        Dim nYear, nMonth, nDay As Integer
        Dim strSID As String = ""

        If IsSystemDateSane() = False Then
            MessageBox.Show("Invalid system info.", "ZalvoNia Error!", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Me.Close()
        End If

        Try
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")

        Catch ex As Exception
            MessageBox.Show("Error (7) updating activation server. Please report to Tech Support at 800.555.0100.", _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try

        If regKey.Equals(Nothing) = True Then
            strSID = String.Format("{0}{1}{2:00}{3:00}", S_KEY, Now.Year, _
                                          Now.Month, Now.Day)
            regKey.SetValue("SystemSID", strSID)

        Else
            strSID = CStr(regKey.GetValue("SystemSID"))
        End If

        ' A missing or empty value is treated as first use, so today is stamped with S_KEY in the
        ' same yyyyMMdd layout that WriteActivationKey uses.
        If String.IsNullOrEmpty(strSID) Then
            strSID = String.Format("{0}{1}{2:00}{3:00}", S_KEY, Now.Year, _
                                          Now.Month, Now.Day)
            regKey.SetValue("SystemSID", strSID)

        End If

        regKey.Close()

        ' Removing S_KEY leaves yyyyMMdd, which the fixed substrings split into year, month and
        ' day; a value in any other layout makes Substring, CInt or the Date constructor throw.
        strSID = strSID.Replace(S_KEY, Nothing)
        nYear = CInt(strSID.Substring(0, 4))
        nMonth = CInt(strSID.Substring(4, 2))
        nDay = CInt(strSID.Substring(6, 2))

        tsDate2 = New Date(nYear, nMonth, nDay)

        tsDate1 = Date.Now
        Dim tsDifference As TimeSpan = tsDate1.Subtract(tsDate2)
        nResult = tsDifference.Days

        If nResult > 30 Then
            nResult = -1

        Else
            nResult = 30 - nResult
        End If

        Return nResult
    End Function


    '-------------------------------------------------------------------
    'Returns # of days remaining.
    '-------------------------------------------------------------------
    Public Function GetRemainingActiveDays() As Integer
        Dim regKey As Microsoft.Win32.RegistryKey = Nothing
        Dim tsDate1, tsDate2 As Date
        Dim nResult As Integer = 0
        Dim nYear, nMonth, nDay As Integer
        Dim strSID As String = ""

        If IsSystemDateSane() = False Then
            MessageBox.Show("Invalid system info (4).", "ZalvoNia Error!", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Me.Close()
        End If

        Try
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")

        Catch ex As Exception
            MessageBox.Show("Error (3) updating activation server. Please report to Tech Support at 800.555.0100.", _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0

        End Try

        If regKey.Equals(Nothing) = True Then
            strSID = String.Format("{0}{1}{2:00}{3:00}", S_KEY, Now.Year, _
                                          Now.Month, Now.Day)
            regKey.SetValue("OwnerSID", strSID)

        Else
            strSID = CStr(regKey.GetValue("OwnerSID"))
        End If

        If String.IsNullOrEmpty(strSID) Then
            strSID = String.Format("{0}{1}{2:00}{3:00}", S_KEY, Now.Year, _
                                          Now.Month, Now.Day)
            regKey.SetValue("OwnerSID", strSID)
        End If

        strSID = strSID.Replace(S_KEY, Nothing)
        nYear = CInt(strSID.Substring(0, 4))
        nMonth = CInt(strSID.Substring(4, 2))
        nDay = CInt(strSID.Substring(6, 2))

        tsDate2 = New Date(nYear, nMonth, nDay)

        tsDate1 = Date.Now
        Dim tsDifference As TimeSpan = tsDate2.Subtract(tsDate1)
        nResult = tsDifference.Days

        ' Zero or fewer days sets IsValid to False, so IsApplicationRegistered fails from then on;
        ' more than 365 days returns -1 instead of a count.
        If nResult < 1 Then
            regKey.SetValue("IsValid", False)
        End If

        If nResult > 365 Then
            nResult = -1
        End If

        regKey.Close()

        Return nResult
    End Function

    ''' <summary>
    ''' Reports registration only when OwnerSID exists and contains S_KEY and IsValid reads "true"
    ''' ignoring case. A missing value, or the False written by GetRemainingActiveDays, returns
    ''' False; the expiry date itself is not compared here.
    ''' </summary>
    Public Function IsApplicationRegistered() As Boolean
        Dim regKey As Microsoft.Win32.RegistryKey = Nothing
        Dim ret As Boolean = False
        Dim sValidationKey, sID As String

        Try
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Policies\Maintr")

        Catch ex As Exception
            MessageBox.Show("Error (4) updating activation server. Please report to Tech Support at 800.555.0100.", _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        If regKey.Equals(Nothing) = True Then
            MsgBox("Error (5) initializing application context!", _
                   MsgBoxStyle.Critical, "ZalvoNia Error!")

            Return ret
        End If

        sID = CStr(regKey.GetValue("OwnerSID"))
        sValidationKey = CStr(regKey.GetValue("IsValid"))
        regKey.Close()

        If String.IsNullOrEmpty(sID) Then
            Return False
        End If

        If String.IsNullOrEmpty(sValidationKey) Then
            Return False
        End If

        sValidationKey = sValidationKey.ToLower

        If sID.Contains(S_KEY) = True Then

            If sValidationKey.Equals("true") = False Then
                ret = False

            Else
                ret = True
            End If

        Else
            ret = False
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Reads Text under whatever TextMaskFormat is current; btnOK_Click sets IncludeLiterals before
    ''' calling it, and the 29-character check depends on that.
    ''' </summary>
    Private Function GetUserEnteredAuthCode() As String
        Dim ret As String = edMaskedAuthCode.Text
        Return ret
    End Function

    '-------------------------------------------------------------------------------------------------
    Public Function Encrypt(ByVal text As String) As String
        Dim EncData As Encryption.Data

        If String.IsNullOrEmpty(text) Then
            text = ""
        End If

        Dim sym As New Encryption.Symmetric(Encryption.Symmetric.Provider.Rijndael, True)
        EncData = sym.Encrypt(New Encryption.Data(text), skey)
        Return EncData.ToHex()
    End Function

    ''' <summary>
    ''' Loads the hex into a Data object, decrypts it with skey and returns the text; any exception
    ''' during parsing or decryption is swallowed and Nothing is returned.
    ''' </summary>
    Public Function Decrypt(ByVal hexstream As String) As String
        Dim RealData As Encryption.Data
        Dim EncData As Encryption.Data
        Dim sym As Encryption.Symmetric


        Try
            sym = New Encryption.Symmetric(Encryption.Symmetric.Provider.Rijndael, True)
            EncData = New Encryption.Data()
            EncData.Hex = hexstream
            RealData = sym.Decrypt(EncData, skey)
            Return RealData.ToString()

        Catch
        End Try
        Return Nothing
    End Function

End Class
