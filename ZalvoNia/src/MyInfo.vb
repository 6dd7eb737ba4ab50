''' <summary>
''' A dialog form lets the user view and edit their company, contact, address and product-number
''' details, which are stored in the application settings. On load, each edit box is filled from its
''' setting. OK copies every box back, saves the settings and returns OK to the caller. Cancel
''' returns Cancel without writing anything. The public properties keep their own backing fields,
''' separate from the settings.
''' </summary>
Public Class MyInfo
    Private m_sCompany As String
    Private m_sContactName As String
    Private m_sAddr1 As String
    Private m_sAddr2 As String
    Private m_sCity As String
    Private m_sState As String
    Private m_sZIP As String
    Private m_sCountry As String
    Private m_sProductNum As String

    Public Property Company As String
        Get
            Return m_sCompany
        End Get
        Set(value As String)
            m_sCompany = value
        End Set
    End Property

    Public Property ContactName As String
        Get
            Return m_sContactName
        End Get
        Set(value As String)
            m_sContactName = value
        End Set
    End Property

    Public Property Addr1 As String
        Get
            Return m_sAddr1
        End Get
        Set(value As String)
            m_sAddr1 = value
        End Set
    End Property

    Public Property Addr2 As String
        Get
            Return m_sAddr2
        End Get
        Set(value As String)
            m_sAddr2 = value
        End Set
    End Property

    Public Property City As String
        Get
            Return m_sCity
        End Get
        Set(value As String)
            m_sCity = value
        End Set
    End Property

    Public Property State As String
        Get
            Return m_sState
        End Get
        Set(value As String)
            m_sState = value
        End Set
    End Property

    Public Property ZIP As String
        Get
            Return m_sZIP
        End Get
        Set(value As String)
            m_sZIP = value
        End Set
    End Property

    Public Property Country As String
        Get
            Return m_sCountry
        End Get
        Set(value As String)
            m_sCountry = value
        End Set
    End Property

    Public Property ProductNum As String
        Get
            Return m_sProductNum
        End Get
        Set(value As String)
            m_sProductNum = value
        End Set
    End Property


    ''' <summary>
    ''' Because the boxes are refilled from the settings on every load, edits from a cancelled
    ''' session don't carry over to the next opening.
    ''' </summary>
    Private Sub MyInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        edCompanyName.Text = My.Settings.MyCompany
        edContactName.Text = My.Settings.MyContactName
        edAddr1.Text = My.Settings.MyAddr1
        edAddr2.Text = My.Settings.MyAddr2
        edCity.Text = My.Settings.MyCity
        edState.Text = My.Settings.MyState
        edZIP.Text = My.Settings.MyZip
        edCountry.Text = My.Settings.MyCountry
        edProductNum.Text = My.Settings.MyProductNum
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        My.Settings.MyCompany = edCompanyName.Text
        My.Settings.MyContactName = edContactName.Text
        My.Settings.MyAddr1 = edAddr1.Text
        My.Settings.MyAddr2 = edAddr2.Text
        My.Settings.MyCity = edCity.Text
        My.Settings.MyState = edState.Text
        My.Settings.MyZip = edZIP.Text
        My.Settings.MyCountry = edCountry.Text
        My.Settings.MyProductNum = edProductNum.Text
        ' The assignments above change only the in-memory settings object, and Save writes them to
        ' the settings store.
        My.Settings.Save()

        ' When the form is shown with ShowDialog, setting DialogResult closes it and hands OK back
        ' to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' No settings are touched on this path, so they keep the values they had when the dialog
        ' loaded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Clicking or tabbing into TextBox1 sends focus straight to the company-name box, so TextBox1
    ''' never keeps focus for typing.
    ''' </summary>
    Private Sub TextBox1_Enter(sender As System.Object, e As System.EventArgs) Handles TextBox1.Click, TextBox1.Enter
        edCompanyName.Focus()
    End Sub
End Class
