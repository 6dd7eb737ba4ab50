' Blanks a model name in the settings database's ModelItems table, in every row that holds it. Set
' SelectedTabPage first: DeleteModelName compares its Name with the four model tabs of
' ManageMfgModels to choose the column, then opens, runs and closes its own connection.
Imports System.Data.OleDb
''' <summary>
''' Twin of DeleteManufacturer for the ModelItems side.
''' </summary>
Public Class DeleteModel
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

    Public Function DeleteModelName(ByVal sModelName As String) As Boolean
        Dim bResult As Boolean = True
        Dim DBConn As New OleDbConnection(m_SettingsConnString)
        ' Open sits outside the Try, so a failure to connect throws to the caller instead of
        ' returning False.
        DBConn.Open()
        Dim sColumnHeader As String = ""

        If SelectedTabPage.Name = ManageMfgModels.ModelAirframeTabPage.Name Then sColumnHeader = "ModelAirframeName"
        If SelectedTabPage.Name = ManageMfgModels.ModelEngineTabPage.Name Then sColumnHeader = "ModelEngineName"
        If SelectedTabPage.Name = ManageMfgModels.ModelPropTabPage.Name Then sColumnHeader = "ModelPropName"
        If SelectedTabPage.Name = ManageMfgModels.ModelAPUTabPage.Name Then sColumnHeader = "ModelAPUName"
        Dim cmd As New OleDbCommand
        ' Only the column name, one of four fixed names, is concatenated. The model name
        ' goes through the positional parameter.
        Dim sCmdTxt As String = "Update ModelItems set " & sColumnHeader & "='' where " & sColumnHeader & "=?"

        Try
            With cmd
                .Connection = DBConn
                .CommandText = sCmdTxt
                .CommandType = CommandType.Text
                ' OleDb matches the ? by position, not by name; a Nothing name becomes "" and so
                ' matches rows already blank.
                .Parameters.AddWithValue("@ModelName", If(sModelName, ""))
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' A failed update shows its message and returns False, and Finally still closes the
            ' connection.
            bResult = False
            MsgBox(ex.Message, vbCritical)
        Finally
            DBConn.Close()
        End Try

        Return bResult
    End Function
End Class
