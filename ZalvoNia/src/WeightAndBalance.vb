' Edits three text values for an aircraft: empty weight, empty-weight CG and useful load. The
' caller sets the properties, then shows the form. Load copies the properties into the text boxes.
' OK copies the text back, swaps every straight apostrophe for an acute accent, and returns an OK
' result. Cancel returns without touching the properties, so the caller keeps its original values.
Option Strict On
Option Explicit On

Public Class WeightAndBalance
  ''' <summary>
  ''' The fields start as zero and empty strings, so a caller that sets nothing sees blank boxes.
  ''' </summary>
  Private m_nAircraftID As Integer = 0
  Private m_sEmptyWeight As String = ""
  Private m_sEmptyWeightCG As String = ""
  Private m_sUsefulLoad As String = ""

  Public Property AircraftID() As Integer
    Get
      Return m_nAircraftID
    End Get
    Set(ByVal value As Integer)
      m_nAircraftID = value
    End Set
  End Property

  Public Property EmptyWeight() As String
    Get
      Return m_sEmptyWeight
    End Get
    Set(ByVal value As String)
      m_sEmptyWeight = value
    End Set
  End Property

  Public Property EmptyWeightCG() As String
    Get
      Return m_sEmptyWeightCG
    End Get
    Set(ByVal value As String)
      m_sEmptyWeightCG = value
    End Set
  End Property

  Public Property UsefulLoad() As String
    Get
      Return m_sUsefulLoad
    End Get
    Set(ByVal value As String)
      m_sUsefulLoad = value
    End Set
  End Property

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    EmptyWeight = edEmptyWeight.Text
    EmptyWeightCG = edEmptyWeightCG.Text
    UsefulLoad = edUsefulLoad.Text
    ' After these swaps the stored values never contain a straight apostrophe, so "6'2" comes back
    ' as "6´2".
    EmptyWeight = EmptyWeight.Replace("'", "´")
    EmptyWeightCG = EmptyWeightCG.Replace("'", "´")
    UsefulLoad = UsefulLoad.Replace("'", "´")
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub

  ''' <summary>
  ''' Load reads the properties, so they must be set before the form is shown to appear in the
  ''' boxes.
  ''' </summary>
  Private Sub WeightAndBalance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    edEmptyWeight.Text = EmptyWeight
    edEmptyWeightCG.Text = EmptyWeightCG
    edUsefulLoad.Text = UsefulLoad
  End Sub

End Class
