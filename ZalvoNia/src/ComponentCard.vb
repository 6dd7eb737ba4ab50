''' <summary>
''' Shows one component's card and is also the data object of the Component Card report
''' (RptComponentCard, data set ZalvoNia_ComponentCard): the caller fills the properties, the
''' form shows them, and Print opens the report over this instance.
''' </summary>
Public Class ComponentCard

    ''' <summary>
    ''' Every value except Overhauled is kept as text, so the caller's formatting of hours, TSOH and
    ''' dates is shown and printed exactly as given. Each starts empty, so any property the caller
    ''' leaves unset appears blank.
    ''' </summary>
    Private m_sLifeOfPart As String = ""
    Private m_sRegistrationNum As String = ""
    Private m_sPartName As String = ""
    Private m_sMNPartNum As String = ""
    Private m_sATA As String = ""
    Private m_sSerialNum As String = ""
    Private m_sTotalHours As String = ""
    Private m_sTSOH As String = ""
    Private m_sDateInstalled As String = ""
    ''' <summary>
    ''' This is the only non-text value; it drives the Overhauled check box.
    ''' </summary>
    Private m_bOverhauled As Boolean = False

#Region "Properties"
    ''' <summary>
    ''' The properties are plain pass-throughs with no validation, and the report reads the same
    ''' values through the instance passed to it.
    ''' </summary>
    Public Property LifeOfPart() As String
        Get
            Return m_sLifeOfPart
        End Get
        Set(ByVal value As String)
            m_sLifeOfPart = value
        End Set
    End Property
    Public Property RegistrationNum() As String
        Get
            Return m_sRegistrationNum
        End Get
        Set(ByVal value As String)
            m_sRegistrationNum = value
        End Set
    End Property
    Public Property PartName() As String
        Get
            Return m_sPartName
        End Get
        Set(ByVal value As String)
            m_sPartName = value
        End Set
    End Property
    Public Property MNPartNum() As String
        Get
            Return m_sMNPartNum
        End Get
        Set(ByVal value As String)
            m_sMNPartNum = value
        End Set
    End Property
    Public Property ATA() As String
        Get
            Return m_sATA
        End Get
        Set(ByVal value As String)
            m_sATA = value
        End Set
    End Property
    Public Property SerialNum() As String
        Get
            Return m_sSerialNum
        End Get
        Set(ByVal value As String)
            m_sSerialNum = value
        End Set
    End Property
    Public Property TotalHours() As String
        Get
            Return m_sTotalHours
        End Get
        Set(ByVal value As String)
            m_sTotalHours = value
        End Set
    End Property
    Public Property TSOH() As String
        Get
            Return m_sTSOH
        End Get
        Set(ByVal value As String)
            m_sTSOH = value
        End Set
    End Property
    Public Property DateInstalled() As String
        Get
            Return m_sDateInstalled
        End Get
        Set(ByVal value As String)
            m_sDateInstalled = value
        End Set
    End Property
    Public Property Overhauled() As Boolean
        Get
            Return m_bOverhauled
        End Get
        Set(ByVal value As Boolean)
            m_bOverhauled = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Values are copied into the controls once, at load. Later property changes do not update the
    ''' form, and edits typed into the boxes are never written back to the properties.
    ''' </summary>
    Private Sub ComponentCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        edRegistrationNum.Text = RegistrationNum
        edPartName.Text = PartName
        edMNPartNum.Text = MNPartNum
        edATA.Text = ATA
        edSerialNum.Text = SerialNum
        edTotalHours.Text = TotalHours
        edTSOH.Text = TSOH
        edDateInstalled.Text = DateInstalled
        edLifeOfPart.Text = LifeOfPart
        chkOverhauled.Checked = Overhauled
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The report receives this form itself, so it prints the property values as the caller set
        ' them, not any text changed on screen.
        Dim rpt As New RptComponentCard
        rpt.ComponentCardItem = Me
        ' The report opens modally, so the card stays blocked until the report is closed.
        rpt.ShowDialog(Me)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing always returns OK, because the card has no cancel outcome.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
