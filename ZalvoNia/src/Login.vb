''' <summary>
''' Asks for a user name and password when security is on. OK closes only when the pair is found
''' in the settings database's UserAccess table; a wrong pair is refused and the dialog stays.
''' </summary>
Public Class Login

    Private m_sUserName As String = ""
    Private m_nUserAccessLevel As ZalvoNia.K_ACCESS_LEVEL

    Public Property UserName() As String
        Get
            Return m_sUserName
        End Get
        Set(ByVal value As String)
            m_sUserName = value
        End Set
    End Property

    Public Property UserAccessLevel() As ZalvoNia.K_ACCESS_LEVEL
        Get
            Return m_nUserAccessLevel
        End Get
        Set(ByVal value As ZalvoNia.K_ACCESS_LEVEL)
            m_nUserAccessLevel = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim users As New ManageUsers
        Dim level As ManageUsers.K_ACCESS_LEVEL
        Dim bValid As Boolean
        Try
            bValid = users.ValidateUser(edUserName.Text, edUserPassword.Text, level)
        Catch ex As Exception
            MessageBox.Show("Unable to check the user name and password." & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If Not bValid Then
            MessageBox.Show("Invalid user name or password.  Please try again.", "Login Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            edUserPassword.Focus()
            edUserPassword.SelectAll()
            Return
        End If

        ' The name is taken as stored, not as typed.
        UserName = users.UserName
        UserAccessLevel = CType(level, ZalvoNia.K_ACCESS_LEVEL)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
