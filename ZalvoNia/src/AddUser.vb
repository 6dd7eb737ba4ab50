Imports System.Data.OleDb

''' <summary>
''' Adds one user to the settings database's UserAccess table. OK refuses an empty name or
''' password and a name that is already there; it closes with OK once the row is written.
''' </summary>
Public Class AddUser

    ''' <summary>
    ''' Setting DialogResult to Cancel tells the caller that no row was written.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only the name is trimmed, so a name of only spaces counts as empty, while a password is
        ' kept exactly as typed.
        Dim sUserName As String = edUserName.Text.Trim
        Dim sUserPassword As String = edUserPassword.Text
        Dim bValid As Boolean = True

        ' Both fields are checked before returning, so both error marks can show at once. Setting
        ' an error to "" clears a mark left by an earlier click.
        If String.IsNullOrEmpty(sUserName) Then
            bValid = False
            ErrMsg.SetError(edUserName, "User name required")
        Else
            ErrMsg.SetError(edUserName, "")
        End If
        If String.IsNullOrEmpty(sUserPassword) Then
            bValid = False
            ErrMsg.SetError(edUserPassword, "User password required")
        Else
            ErrMsg.SetError(edUserPassword, "")
        End If
        If Not bValid Then
            Beep()
            Return
        End If

        ' When neither the administrator nor the pilot option is checked, the level stays
        ' viewOnly.
        Dim level As ManageUsers.K_ACCESS_LEVEL = ManageUsers.K_ACCESS_LEVEL.viewOnly
        If radioAdministrator.Checked Then
            level = ManageUsers.K_ACCESS_LEVEL.admin
        ElseIf radioPilot.Checked Then
            level = ManageUsers.K_ACCESS_LEVEL.pilotLevel
        End If

        ' The duplicate check uses its own connection and runs before any insert, so an existing
        ' name never reaches AddUserInfo.
        If UserAlreadyExists(sUserName) Then
            ErrMsg.SetError(edUserName, "User name already exists")
            MessageBox.Show("User [" & sUserName & "] already exists.  Please enter another user name.", "User Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' On failure AddUserInfo has already shown the error, so the dialog just stays open for
        ' another try.
        If Not AddUserInfo(sUserName, sUserPassword, level) Then
            Return
        End If

        ' OK is set only after the insert succeeds, so a caller that sees OK can expect the row to
        ' exist.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' True when UserAccess already holds the name (compared as the database compares text).
    ''' </summary>
    Private Function UserAlreadyExists(ByVal sUserName As String) As Boolean
        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        ' OLE DB binds ? placeholders by position, not by the parameter name.
        Dim da As New OleDbDataAdapter("select ID from UserAccess where UserName=?", con)
        da.SelectCommand.Parameters.AddWithValue("@UserName", sUserName)
        Dim ds As New DataSet()
        da.Fill(ds, "UserAccess")
        con.Close()
        con.Dispose()

        ' Any matching row, even more than one, makes the name count as taken.
        Return ds.Tables("UserAccess").Rows.Count > 0
    End Function

    ''' <summary>
    ''' Writes the new UserAccess row; False (after a message) when the insert fails.
    ''' </summary>
    Private Function AddUserInfo(ByVal sUserName As String, ByVal sUserPassword As String, _
                                 ByVal level As ManageUsers.K_ACCESS_LEVEL) As Boolean
        Dim bResult As Boolean = True

        Dim con As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        con.Open()

        Dim iCmd As New OleDbCommand
        Try
            With iCmd
                .Connection = con
                ' The three parameters below must be added in the same order as the ?
                ' placeholders.
                .CommandText = "insert into UserAccess (UserName, UserPassword, UserAccessLevel) values (?, ?, ?)"
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@UserName", sUserName)
                .Parameters.AddWithValue("@UserPassword", sUserPassword)
                ' The level is stored as its integer enum value.
                .Parameters.AddWithValue("@UserAccessLevel", CInt(level))
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Any exception from building or running the insert becomes False after a message, and
            ' Finally closes the connection on both paths.
            bResult = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            con.Close()
        End Try

        Return bResult
    End Function
End Class
