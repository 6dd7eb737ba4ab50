' Adds a manufacturer name to one name column of the MfgItems table. The column depends on the tab
' page held in SelectedTabPage: airframe, engine, prop or APU. The OK handler drives the flow: it
' requires a non-empty name, replaces apostrophes, rejects a name already in that column, and then
' inserts it. SelectedTabPage must be assigned before OK is pressed, since both the duplicate
' check and the insert read its name.
Imports System
Imports System.Data
Imports System.Data.OleDb
Public Class AddManufacturer

    Private m_sSQLCmd As String = ""
    Private m_SelectedTab As TabPage = Nothing
    Private m_sManufacturerName As String = ""

    Public Property ManufacturerName() As String
        Get
            Return m_sManufacturerName
        End Get
        Set(ByVal Value As String)
            m_sManufacturerName = Value
        End Set
    End Property

    Public Property SelectedTabPage() As TabPage
        Get
            Return m_SelectedTab
        End Get
        Set(ByVal Value As TabPage)
            m_SelectedTab = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Function ManufacturerAlreadyExists(ByVal sManufacturerName As String, ByVal sTabName As String) As Boolean
        Dim bManufacturerAlreadyExists As Boolean = False
        Dim OleConnection As OleDbConnection
        Dim oleAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim ds_MfgItems As DataSet
        Dim nCount As Integer
        Dim sFieldName As String = ""

        ' A column name cannot be a parameter, so it is chosen from the tab name and concatenated
        ' into the SQL. The manufacturer name itself is bound to the positional ? placeholder.
        If sTabName = "MfgAirframeTabPage" Then
            sFieldName = "MfgAirframeName"
        ElseIf sTabName = "MfgEngineTabPage" Then
            sFieldName = "MfgEngineName"
        ElseIf sTabName = "MfgPropTabPage" Then
            sFieldName = "MfgPropName"
        ElseIf sTabName = "MfgAPUTabPage" Then
            sFieldName = "MfgAPUName"
        End If

        m_sSQLCmd = "select * from MfgItems where " & sFieldName & " = ?"

        ' open MfgItems table
        OleConnection = New OleDbConnection(m_SettingsConnString)
        OleConnection.Open()

        Dim ss As String = m_sSQLCmd
        oleAdapter = New OleDbDataAdapter(m_sSQLCmd, OleConnection)
        oleAdapter.SelectCommand.Parameters.AddWithValue("?", sManufacturerName)
        ds_MfgItems = New DataSet
        oleAdapter.Fill(ds_MfgItems, "MfgItems")
        ' The connection is closed as soon as Fill returns, and the filled DataSet stays readable
        ' after that. Any matching row counts as a duplicate.
        OleConnection.Close()
        OleConnection.Dispose()
        OleConnection = Nothing

        nCount = ds_MfgItems.Tables("MfgItems").Rows.Count
        If nCount = 0 Then
            bManufacturerAlreadyExists = False
        Else
            bManufacturerAlreadyExists = True
        End If

        Return bManufacturerAlreadyExists

    End Function


    Public Function AddManufacturerName() As Boolean
        Dim bSuccess As Boolean = True

        Dim cn As New OleDb.OleDbConnection(m_SettingsConnString)
        Dim cmd As OleDb.OleDbCommand
        Dim sSQLCmd As String
        Dim sFieldName As String = ""

        cn.Open()

        ' These names must match the strings tested in ManufacturerAlreadyExists, so that the
        ' check and the insert use the same column.
        If SelectedTabPage.Name() = ManageMfgModels.MfgAirframeTabPage.Name Then
            sFieldName = "MfgAirframeName"
        End If
        If SelectedTabPage.Name() = ManageMfgModels.MfgEngineTabPage.Name Then
            sFieldName = "MfgEngineName"
        End If
        If SelectedTabPage.Name() = ManageMfgModels.MfgPropTabPage.Name Then
            sFieldName = "MfgPropName"
        End If
        If SelectedTabPage.Name() = ManageMfgModels.MfgAPUTabPage.Name Then
            sFieldName = "MfgAPUName"
        End If

        cmd = New OleDb.OleDbCommand
        ' Only the chosen column gets a value, so each manufacturer becomes a row of its own.
        sSQLCmd = "insert into MfgItems (" & sFieldName & ") Values (?)"

        Try

            With cmd
                .Connection = cn
                .CommandText = sSQLCmd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("?", ManufacturerName)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' Any failure during the insert is shown in a message box and becomes a False result.
            ' Finally closes the connection either way.
            bSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cn.Close()
        End Try


        Return bSuccess

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ManufacturerName = edManufacturerName.Text

        ' An empty name flags the text box and returns without setting DialogResult, so the dialog
        ' stays open for correction.
        If String.IsNullOrEmpty(ManufacturerName) Then
            ErrMsg.SetError(edManufacturerName, "Manufacturer name required")
            Exit Sub
        Else
            ErrMsg.SetError(edManufacturerName, "")
        End If

        ' Apostrophes are swapped before the duplicate check, so the check and the insert see the
        ' same stored text: O'Neil is saved as O´Neil.
        ManufacturerName = ManufacturerName.Replace("'", "´")

        If ManufacturerAlreadyExists(ManufacturerName, SelectedTabPage.Name()) Then
            MessageBox.Show("Manufacturer name entered already exists on selected tab page.", _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not (AddManufacturerName()) Then
            MessageBox.Show("Error adding manufacturer name", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' DialogResult becomes OK only after the insert has succeeded.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub AddManufacturer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

End Class
