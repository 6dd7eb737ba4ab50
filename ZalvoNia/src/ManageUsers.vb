Imports System.Data.OleDb
Imports System.Collections

''' <summary>
''' Manage Users of application, if security enabled
''' </summary>
Public Class ManageUsers
    ''' <summary>
    ''' The three constants below are the help texts shown in staticAccessLevelText, picked either
    ''' by the checked radio button or by the access level of the user selected in the list.
    ''' </summary>
    Private Const m_sAdministratorLevelInfo As String = "Admin users can modify users and have full access to application."
    Private Const m_sPilotLevelInfo As String = "Limited users are limited to saving Airframe Hours, Cycles, RIN, and Landing values."
    Private Const m_sViewOnlyInfo As String = "View Only users are not able to save item changes to the database."
    ''' <summary>
    ''' Holds the text of the last query run; GetUsers, ValidateUser, IsSecurityEnabled and
    ''' IsSecurityOptionSet each overwrite it before use.
    ''' </summary>
    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Set to True only after the Load handler has filled the user list for the first time.
    ''' </summary>
    Private m_bFormLoaded As Boolean = False
    Private m_bSecurityEnabled As Boolean = False
    Private m_bSecurityOptionSet As Boolean = False
    ''' <summary>
    ''' Filled by GetUsers with one ManageUsers instance per UserAccess row, each used only as a
    ''' record through its ID, UserName, UserPassword and AccessLevel properties. GetUsers only
    ''' appends, so RefreshUserList clears it first to avoid duplicate entries.
    ''' </summary>
    Private m_usersArray As ArrayList = New ArrayList

    ''' <summary>
    ''' On the form instance, these hold the values that ValidateData copied from the edit boxes or
    ''' that ValidateUser read from the matching row. On list items, they hold one database row.
    ''' </summary>
    Private m_nID As Integer
    Private m_sUserName As String
    Private m_sUserPassword As String
    Private m_nAccessLevel As K_ACCESS_LEVEL

    ''' <summary>
    ''' These numbers are what the UserAccessLevel column stores. A stored value outside 1 to 3
    ''' converts to an enum value with no named member, so no Select Case on it will match.
    ''' </summary>
    Public Enum K_ACCESS_LEVEL As Integer
        admin = 1
        pilotLevel = 2
        viewOnly = 3
    End Enum

#Region "Properties"
    ''' <summary>
    ''' Filled by IsSecurityOptionSet from the AppInfo table. The function's return value only
    ''' reports whether AppInfo had a row.
    ''' </summary>
    Public Property SecurityOptionSet() As Boolean
        Get
            Return m_bSecurityOptionSet
        End Get
        Set(ByVal value As Boolean)
            m_bSecurityOptionSet = value
        End Set
    End Property
    Public Property UsersArray() As ArrayList
        Get
            Return Me.m_usersArray
        End Get
        Set(ByVal value As ArrayList)
            Me.m_usersArray = value
        End Set
    End Property
    Public Property ID() As Integer
        Get
            Return Me.m_nID
        End Get
        Set(ByVal value As Integer)
            Me.m_nID = value
        End Set
    End Property
    Public Property UserName() As String
        Get
            Return Me.m_sUserName
        End Get
        Set(ByVal value As String)
            Me.m_sUserName = value
        End Set
    End Property
    Public Property UserPassword() As String
        Get
            Return Me.m_sUserPassword
        End Get
        Set(ByVal value As String)
            Me.m_sUserPassword = value
        End Set
    End Property
    Public Property AccessLevel() As K_ACCESS_LEVEL
        Get
            Return Me.m_nAccessLevel
        End Get
        Set(ByVal value As K_ACCESS_LEVEL)
            Me.m_nAccessLevel = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Reads every UserAccess row, sorted by name, and appends a new ManageUsers record per row to
    ''' UsersArray. It returns False when the table is empty, True otherwise. Errors from Open or
    ''' Fill are not caught here and reach the caller.
    ''' </summary>
    Public Function GetUsers() As Boolean
        Dim bResult As Boolean = True

        m_sSQLCmd = "select * from UserAccess Order by UserName ASC"
        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim sCmd As String = m_sSQLCmd
        Dim da As New OleDbDataAdapter(m_sSQLCmd, con)
        Dim ds As New DataSet()

        da.Fill(ds, "UserAccess")
        con.Close()
        con.Dispose()
        con = Nothing

        ' An empty table returns before the loop, so UsersArray is left exactly as it was.
        Dim iCount As Integer = ds.Tables("UserAccess").Rows.Count
        If iCount = 0 Then
            Return False
        Else
            bResult = True
        End If

        Dim row As DataRow = ds.Tables("UserAccess").Rows(0)
        For Each row In ds.Tables("UserAccess").Rows
            Dim theUser As ManageUsers = New ManageUsers
            theUser.ID = Util.NullSafeInteger(row("ID"), -1)
            theUser.UserName = Util.NullSafeString(row("UserName"), "")
            theUser.UserPassword = Util.NullSafeString(row("UserPassword"), "")
            ' UserAccessLevel is converted from Integer to K_ACCESS_LEVEL here. A value such as 5
            ' is kept as is, and lbUsers_SelectedIndexChanged then checks no radio button for that
            ' user.
            theUser.AccessLevel = Util.NullSafeInteger(row("UserAccessLevel"), -1)
            UsersArray.Add(theUser)
        Next

        ds.Dispose()
        ds = Nothing
        Return bResult
    End Function

    ''' <summary>
    ''' validate form data for user
    ''' </summary>
    ''' <returns>True if data validated, False otherwise</returns>
    ''' <remarks>Required: UserName and UserPassword must have data</remarks>
    Public Function ValidateData() As Boolean
        ' Copies the edit boxes into this instance's properties and checks both fields without
        ' returning early, so both error markers can show at once. An apostrophe in the name is
        ' replaced by an acute accent, so "O'Neil" is stored as "O´Neil". An apostrophe in the
        ' password is doubled, so "it's" becomes "it''s" inside the SQL literal in UpdateUserInfo
        ' and is stored as "it's". If no radio is checked, AccessLevel keeps its previous value.
        Dim bResult As Boolean = True

        'Required fields
        Me.UserName = edUserName.Text
        Me.UserPassword = edUserPassword.Text

        If String.IsNullOrEmpty(UserName) Then
            bResult = False
            ErrMsg.SetError(edUserName, "User name required")
        Else
            ' Passing an empty string to SetError removes any marker left from an earlier failed
            ' check.
            ErrMsg.SetError(edUserName, "")
            UserName = UserName.Replace("'", "´")
        End If

        If String.IsNullOrEmpty(UserPassword) Then
            bResult = False
            ErrMsg.SetError(edUserPassword, "User password required")
        Else
            ErrMsg.SetError(edUserPassword, "")
            UserPassword = UserPassword.Replace("'", "''")
        End If
        If radioAdministrator.Checked Then
            AccessLevel = K_ACCESS_LEVEL.admin
        ElseIf radioPilot.Checked Then
            AccessLevel = K_ACCESS_LEVEL.pilotLevel
        ElseIf radioViewOnly.Checked Then
            AccessLevel = K_ACCESS_LEVEL.viewOnly
        End If

        Return bResult
    End Function

    ''' <summary>
    ''' Loads the list before setting the flag, so m_bFormLoaded is still False while the first
    ''' SelectedIndexChanged runs.
    ''' </summary>
    Private Sub ManageUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshUserList()
        m_bFormLoaded = True
    End Sub

    ''' <summary>
    ''' Get the list of users and populate list box
    ''' </summary>
    Private Sub RefreshUserList()
        ' DisplayMember is cleared before Items.Clear and set back to "UserName" only after every
        ' record is added.
        UsersArray.Clear()
        lbUsers.DisplayMember = vbNullString
        lbUsers.Items.Clear()

        GetUsers()

        Dim index As Integer
        For Each user As ManageUsers In UsersArray
            index = lbUsers.Items.Add(user)
            lbUsers.Tag = Me
        Next
        lbUsers.DisplayMember = "UserName"
        ' Mono paints the rows as they are added (with no DisplayMember yet) and doesn't repaint
        ' them when DisplayMember changes.
        lbUsers.Invalidate()
        ' Selecting the first item raises SelectedIndexChanged, which loads that user into the
        ' edit boxes and radio buttons.
        lbUsers.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Retrieve selected user info
    ''' </summary>
    Private Sub lbUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbUsers.SelectedIndexChanged
        ' Clears validation markers left over from the previously shown user.
        ErrMsg.SetError(edUserName, "")
        ErrMsg.SetError(edUserPassword, "")
        If lbUsers.SelectedItem Is Nothing Then Return
        Dim theUser As ManageUsers = New ManageUsers
        ' List items are the ManageUsers records from UsersArray, so the selected item converts
        ' straight back to a record.
        theUser = lbUsers.SelectedItem

        edUserName.Text = theUser.UserName
        'save user ID off in Tag field for display later if necessary
        edUserName.Tag = theUser.ID
        edUserPassword.Text = theUser.UserPassword

        ' The comparison is in lower case, so "Admin" and "ADMIN" are both locked. For that user,
        ' the name, the access level and deletion are disabled, but the password stays editable.
        Select Case theUser.UserName.ToLower
            Case "admin"
                edUserName.ReadOnly = True
                radioAdministrator.Enabled = False
                radioPilot.Enabled = False
                radioViewOnly.Enabled = False
                btnDelete.Enabled = False
            Case Else
                edUserName.ReadOnly = False
                radioAdministrator.Enabled = True
                radioPilot.Enabled = True
                radioViewOnly.Enabled = True
                btnDelete.Enabled = True
        End Select
        ' Checking a radio also raises radio_CheckedChanged, which writes the same help text.
        Select Case theUser.AccessLevel
            Case K_ACCESS_LEVEL.admin
                radioAdministrator.Checked = True
                staticAccessLevelText.Text = m_sAdministratorLevelInfo
            Case K_ACCESS_LEVEL.pilotLevel
                radioPilot.Checked = True
                staticAccessLevelText.Text = m_sPilotLevelInfo
            Case K_ACCESS_LEVEL.viewOnly
                radioViewOnly.Checked = True
                staticAccessLevelText.Text = m_sViewOnlyInfo
        End Select
    End Sub

    ''' <summary>
    ''' Update user info
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' UserName here is the form's property as ValidateData left it, with apostrophes already
        ' replaced. The refresh afterwards reloads from the database and moves the selection back
        ' to the first user.
        If UpdateUserInfo() Then
            MessageBox.Show("Information updated for " & UserName, "Notice", _
               MessageBoxButtons.OK, MessageBoxIcon.Information)
            'update list
            RefreshUserList()
        End If
    End Sub

    ''' <summary>
    ''' reset admin name and password
    ''' </summary>
    ''' <remarks>function used if security option is enabled, but Admin user name, password, or user access 
    ''' level does not match as if database was tampered with</remarks>
    Public Function ResetAdmin() As Boolean
        ' Rewrites the row named 'Admin' to name Admin, password admin and the admin access level.
        ' The result is True whenever the command runs without error, even when no row matched. An
        ' exception from Open is outside the Try and reaches the caller.
        Dim bResult As Boolean = True

        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim iCmd As New OleDbCommand
        ' Concatenating the enum inserts its number, so the statement reads UserAccessLevel=1.
        Dim sSQL As String = "Update UserAccess Set UserName='Admin',UserPassword='admin',UserAccessLevel=" & K_ACCESS_LEVEL.admin & " where UserName='Admin'"

        Try
            With iCmd
                .Connection = con
                .CommandText = sSQL
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            bResult = False

            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            con.Close()
        End Try

        Return bResult
    End Function
    ''' <summary>
    ''' Update user info based on displayed data
    ''' </summary>
    ''' <returns>True if updated, False otherwise</returns>
    Public Function UpdateUserInfo() As Boolean
        ' Needs a selected list item and data that passes ValidateData. If either is missing, it
        ' beeps and returns False without opening the database.
        Dim bResult As Boolean = True

        If lbUsers.SelectedIndex = -1 Then
            Beep()
            Return False
        End If

        If Not ValidateData() Then
            Beep()
            Return False
        End If

        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim iCmd As New OleDbCommand
        ' Example: name Bob, password it's, pilotLevel and Tag 7 give "Update UserAccess Set
        ' UserName='Bob',UserPassword='it''s',UserAccessLevel=2 where ID = 7".
        Dim sSQL As String = "Update UserAccess Set UserName='" & UserName & "',UserPassword='" & UserPassword & "',UserAccessLevel=" & AccessLevel & " where ID = " & CInt(edUserName.Tag)

        Try
            With iCmd
                .Connection = con
                .CommandText = sSQL
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Any database error is shown in a message box and reported as False, so btnSave_Click
            ' skips its notice and refresh.
            bResult = False

            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            con.Close()
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Change status of dependent controls based on selected radio button
    ''' </summary>
    Private Sub radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioPilot.CheckedChanged, radioViewOnly.CheckedChanged, radioAdministrator.CheckedChanged
        ' One handler serves all three radios, so the help text always follows whichever radio is
        ' checked. When none is checked, the text is left unchanged.
        If radioAdministrator.Checked Then
            staticAccessLevelText.Text = m_sAdministratorLevelInfo
        ElseIf radioPilot.Checked Then
            staticAccessLevelText.Text = m_sPilotLevelInfo
        ElseIf radioViewOnly.Checked Then
            staticAccessLevelText.Text = m_sViewOnlyInfo
        End If
    End Sub

    ''' <summary>
    ''' Delete the selected user
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Button2 (No) is the default, so pressing Enter declines the deletion.
        If MessageBox.Show("Delete selected user info?", "Confirm", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        ' The list is reloaded only when the delete succeeded. After the reload, the first user is
        ' selected.
        If DeleteUserInfo() Then
            RefreshUserList()
        End If
    End Sub

    ''' <summary>
    ''' delete selected user info from UserAccess table
    ''' </summary>
    ''' <returns>True if deleted False otherwise</returns>
    Public Function DeleteUserInfo() As Boolean
        ' Deletes the row whose ID was stored in edUserName.Tag by the last selection. It returns
        ' False and shows the error text if the command fails.
        Dim bResult As Boolean = True

        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim iCmd As New OleDbCommand
        Dim sSQL As String = "Delete from UserAccess where ID = " & CInt(edUserName.Tag)
        Try
            With iCmd
                .Connection = con
                .CommandText = sSQL
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bResult = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            con.Close()
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' add user info to database
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmAdduser As New AddUser
        ' The list is reloaded only when AddUser closes with OK.
        If frmAdduser.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            RefreshUserList()
        End If
    End Sub

    ''' <summary>
    ''' Looks up a row matching both name and password. On a match, it copies the first matching row
    ''' into this instance and returns its level through callerAccessLevel. With no match, it
    ''' returns False and leaves callerAccessLevel and the properties untouched.
    ''' </summary>
    Public Function ValidateUser(ByVal sUserName As String, _
                                    ByVal sUserPassword As String, _
                                    ByRef callerAccessLevel As K_ACCESS_LEVEL) As Boolean
        Dim bResult As Boolean = True
        ' OleDb binds ? placeholders by position, not by name, so the two AddWithValue calls must
        ' stay in the same order as the placeholders.
        m_sSQLCmd = "select * from UserAccess where UserName=? and UserPassword=?"
        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim sCmd As String = m_sSQLCmd
        Dim da As New OleDbDataAdapter(m_sSQLCmd, con)
        ' A Nothing argument is sent as an empty string.
        da.SelectCommand.Parameters.AddWithValue("@UserName", If(sUserName, ""))
        da.SelectCommand.Parameters.AddWithValue("@UserPassword", If(sUserPassword, ""))
        Dim ds As New DataSet()

        da.Fill(ds, "UserAccess")
        con.Close()
        con.Dispose()
        con = Nothing

        Dim iCount As Integer = ds.Tables("UserAccess").Rows.Count
        If iCount = 0 Then
            Return False
        Else
            bResult = True
        End If

        Dim row As DataRow = ds.Tables("UserAccess").Rows(0)
        ID = Util.NullSafeInteger(row("ID"), -1)
        UserName = Util.NullSafeString(row("UserName"), "")
        UserPassword = Util.NullSafeString(row("UserPassword"), "")
        AccessLevel = Util.NullSafeInteger(row("UserAccessLevel"), -1)
        callerAccessLevel = AccessLevel

        ds.Dispose()
        ds = Nothing
        Return bResult
    End Function

    ''' <summary>
    ''' enable or disable security option
    ''' </summary>
    ''' <param name="bEnableSecurity">true to enable, false to disable</param>
    ''' <returns>True if updated, false if error</returns>
    ''' <remarks>also used to set first time option as to whether security is to be enabled. 
    ''' sets SecurityOptionSet to false if security option is disabled.
    ''' </remarks>
    Public Function EnableAppSecurity(ByVal bEnableSecurity As Boolean) As Boolean
        ' Writes the chosen SecurityEnabled value and sets SecurityOptionSet to true whichever
        ' value is passed. The UPDATE has no WHERE clause, so it changes every AppInfo row.
        Dim bResult As Boolean = True

        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim iCmd As New OleDbCommand
        ' Concatenating a Boolean inserts the text True or False, which the SQL reads as a boolean
        ' literal.
        Dim sSQL As String = "Update AppInfo Set SecurityEnabled=" & bEnableSecurity & ",SecurityOptionSet=true"

        Try
            With iCmd
                .Connection = con
                .CommandText = sSQL
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bResult = False

            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            con.Close()
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' The setting comes back through bSecurityEnabled, while the return value only says whether
    ''' AppInfo has a row. On an empty table, it returns False and leaves bSecurityEnabled as passed
    ''' in. Only the first row is read.
    ''' </summary>
    Public Function IsSecurityEnabled(ByRef bSecurityEnabled As Boolean) As Boolean
        Dim bResult As Boolean = True

        Me.m_sSQLCmd = "select * from AppInfo"
        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim sCmd As String = MyClass.m_sSQLCmd
        Dim da As New OleDbDataAdapter(MyClass.m_sSQLCmd, con)
        Dim ds As New DataSet()

        da.Fill(ds, "AppInfo")
        con.Close()
        con.Dispose()
        con = Nothing

        Dim iCount As Integer = ds.Tables("AppInfo").Rows.Count
        If iCount = 0 Then
            Return False
        Else
            bResult = True
        End If

        Dim row As DataRow = ds.Tables("AppInfo").Rows(0)
        Dim appInfo As ManageUsers = New ManageUsers
        bSecurityEnabled = Util.NullSafeBoolean(row("SecurityEnabled"))

        ds.Dispose()
        ds = Nothing

        Return bResult
    End Function
    ''' <summary>
    ''' The return value says whether AppInfo has a row, not whether the option is set. The option
    ''' itself lands in SecurityOptionSet, read from the first row only, so callers must read that
    ''' property afterwards. On an empty table, the property is left unchanged.
    ''' </summary>
    Public Function IsSecurityOptionSet() As Boolean
        Dim bResult As Boolean = True

        Me.m_sSQLCmd = "select * from AppInfo"
        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim sCmd As String = m_sSQLCmd
        Dim da As New OleDbDataAdapter(m_sSQLCmd, con)
        Dim ds As New DataSet()

        da.Fill(ds, "AppInfo")
        con.Close()
        con.Dispose()
        con = Nothing

        Dim iCount As Integer = ds.Tables("AppInfo").Rows.Count
        If iCount = 0 Then
            Return False
        Else
            bResult = True
        End If

        Dim row As DataRow = ds.Tables("AppInfo").Rows(0)
        Dim appInfo As ManageUsers = New ManageUsers

        appInfo.SecurityOptionSet = Util.NullSafeBoolean(row("SecurityOptionSet"))
        SecurityOptionSet = appInfo.SecurityOptionSet

        ds.Dispose()
        ds = Nothing

        Return bResult
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog, and the caller
        ' then sees Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
