' Dialog that takes a new model name and inserts it into the ModelItems table, in the column that
' matches the caller's chosen tab page. The caller must set SelectedTabPage before showing it. On
' OK the name is checked for being non-empty, its apostrophes are swapped for an acute accent,
' ModelAlreadyExists looks for a duplicate and AddModelName writes the row. Each of these steps
' opens its own OleDb connection from ZalvoNia.m_SettingsConnString. The dialog result becomes OK
' only after a successful insert, and ModelName then holds the stored text.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class AddModel

    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Its Name picks the target column in both the duplicate check and the insert, so it must be
    ''' assigned before OK is pressed.
    ''' </summary>
    Private m_SelectedTab As TabPage = Nothing
    Private m_sModelName As String = ""

    Public Property ModelName() As String
        Get
            Return m_sModelName
        End Get
        Set(ByVal value As String)
            m_sModelName = value
        End Set
    End Property

    Public Property SelectedTabPage() As TabPage
        Get
            Return m_SelectedTab
        End Get
        Set(ByVal value As TabPage)
            m_SelectedTab = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Function ModelAlreadyExists(ByVal sModelName As String, ByVal sTabName As String) As Boolean
        Dim bExists As Boolean = False
        Dim netCon As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim nCount As Integer
        Dim sCmd As String
        Dim sCol As String = ""

        ' Maps the tab page name to the ModelItems column for that kind of model, e.g.
        ' "ModelEngineTabPage" selects ModelEngineName.
        If sTabName = "ModelAirframeTabPage" Then
            sCol = "ModelAirframeName"
        ElseIf sTabName = "ModelEngineTabPage" Then
            sCol = "ModelEngineName"
        ElseIf sTabName = "ModelPropTabPage" Then
            sCol = "ModelPropName"
        ElseIf sTabName = "ModelAPUTabPage" Then
            sCol = "ModelAPUName"
        End If

        ' The column name is joined into the text because it cannot be a parameter. The model name
        ' goes in the positional ? parameter, which OleDb binds by order rather than by name.
        m_sSQLCmd = "select * from ModelItems where " & sCol & " = ?"

        netCon = New OleDbConnection(ZalvoNia.m_SettingsConnString)
        Try
            netCon.Open()

            sCmd = m_sSQLCmd

            da = New OleDbDataAdapter(m_sSQLCmd, netCon)
            da.SelectCommand.Parameters.AddWithValue("?", sModelName)
            ds = New DataSet
            ' Results land in a DataSet table named "MfgItems", and the row count below reads that
            ' same name.
            da.Fill(ds, "MfgItems")

        Finally
            ' The connection is closed even when Fill throws, but the exception itself still
            ' propagates to the caller.
            netCon.Close()
            netCon.Dispose()
            netCon = Nothing
        End Try

        ' One or more matching rows means the name is already present in that column.
        nCount = ds.Tables("MfgItems").Rows.Count
        If nCount = 0 Then
            Return False
        End If
        Return True
    End Function

    Public Function AddModelName() As Boolean
        Dim bDone As Boolean = True
        Dim oCon As OleDbConnection
        Dim oCB As OleDbCommandBuilder
        Dim oDR As DataRow
        Dim oCmd As OleDbCommand
        Dim sSQLCmd As String
        Dim sCol As String = ""


        oCon = New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oCon.Open()

        ' These four checks compare against the tab pages on ManageMfgModels, while the duplicate
        ' check compares literal names, so the two lookups must stay in step.
        If Me.SelectedTabPage.Name = ManageMfgModels.ModelAirframeTabPage.Name Then
            sCol = "ModelAirframeName"
        End If

        If Me.SelectedTabPage.Name = ManageMfgModels.ModelEngineTabPage.Name Then
            sCol = "ModelEngineName"
        End If

        If Me.SelectedTabPage.Name = ManageMfgModels.ModelPropTabPage.Name Then
            sCol = "ModelPropName"
        End If

        If Me.SelectedTabPage.Name = ManageMfgModels.ModelAPUTabPage.Name Then
            sCol = "ModelAPUName"
        End If


        oCmd = New OleDbCommand
        ' The new row has only the chosen column set, and its other columns are left to the
        ' database's defaults.
        sSQLCmd = "insert into ModelItems (" & sCol & ") " & _
                    "Values (?)"

        Try
            With oCmd
                .Connection = oCon
                .CommandText = sSQLCmd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("?", Me.ModelName)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Errors are shown here and reported through the False return rather than thrown, so
            ' btnOK_Click follows with its own generic message.
            bDone = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            oCon.Close()
        End Try

        Return bDone
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.ModelName = Me.edModelName.Text

        ' An empty name sets an error provider message and leaves the dialog open. The Else clears
        ' the message left by an earlier attempt.
        If String.IsNullOrEmpty(Me.ModelName) = True Then
            ErrMsg.SetError(edModelName, "Model name required")
            Exit Sub
        Else
            ErrMsg.SetError(edModelName, "")
        End If

        ' This runs before the duplicate check so that the check and the insert use the same text,
        ' e.g. O'Neil becomes O´Neil.
        Me.ModelName = Me.ModelName.Replace("'", "´")

        If Me.ModelAlreadyExists(Me.ModelName, Me.SelectedTabPage.Name) = True Then
            MessageBox.Show("Model name entered already exists on selected tab page.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Me.AddModelName() = False Then
            MessageBox.Show("Error adding model name", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' On a modal dialog, setting DialogResult closes the form. Failure paths exit without
            ' setting it, which leaves the dialog open for another try.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub AddModel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
