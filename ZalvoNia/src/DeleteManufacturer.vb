' Blanks a manufacturer name on the MfgItems rows that carry it, rather than deleting those rows.
' The column that is cleared depends on which ManageMfgModels tab is in SelectedTabPage, so that
' property must be set before DeleteManufacturerName is called.
Imports system.data
Imports system.data.oledb
Imports zalvonia.formlogfile
Public Class DeleteManufacturer
    Private m_sSQLCmd As String
    Private m_SelectedTab As System.Windows.Forms.TabPage

    Public Sub New()
        m_sSQLCmd = ""
        m_SelectedTab = Nothing
    End Sub

    Public Property SelectedTabPage() As System.Windows.Forms.TabPage
        Get
            Return m_SelectedTab
        End Get
        Set(ByVal value As System.Windows.Forms.TabPage)
            m_SelectedTab = value
        End Set
    End Property

    Public Function DeleteManufacturerName(ByVal sManufacturerName As String) As Boolean
        Dim bResult As Boolean = True
        Dim DBConn As New OleDbConnection(m_SettingsConnString)
        ' The connection is opened outside the Try, so a connection failure reaches the caller
        ' instead of returning False.
        DBConn.Open()
        Dim sColumnHeader As String = ""

        If SelectedTabPage.Name = ManageMfgModels.MfgAirframeTabPage.Name Then sColumnHeader = "MfgAirframeName"
        If SelectedTabPage.Name = ManageMfgModels.MfgEngineTabPage.Name Then sColumnHeader = "MfgEngineName"
        If SelectedTabPage.Name = ManageMfgModels.MfgPropTabPage.Name Then sColumnHeader = "MfgPropName"
        If SelectedTabPage.Name = ManageMfgModels.MfgAPUTabPage.Name Then sColumnHeader = "MfgAPUName"
        Dim cmd As New OleDbCommand
        ' The column name is concatenated into the text because a parameter cannot stand for a
        ' column, while the name is bound to the ? placeholder. For example, the Engine tab with
        ' the name "X" gives "Update MfgItems set MfgEngineName='' where MfgEngineName=?" bound to
        ' "X".
        Dim sCmdTxt As String = "Update MfgItems set " & sColumnHeader & "='' where " & sColumnHeader & "=?"

        Try
            With cmd
                .Connection = DBConn
                .CommandText = sCmdTxt
                .CommandType = CommandType.Text
                ' A Nothing name becomes "", which matches rows whose column is already blank.
                .Parameters.AddWithValue("@ManufacturerName", If(sManufacturerName, ""))
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            bResult = False
            MsgBox(ex.Message, vbCritical)
        Finally
            DBConn.Close()
        End Try

        Return bResult
    End Function
End Class
