' Holds customer contact and address details as plain strings behind read/write properties. Each
' property reads and writes only its own private field, so instances share no state and the
' properties can be set in any order. Values are stored exactly as given, with no trimming,
' validation or formatting.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports DevExpress.Utils.FormShadow
Public Class stCustInfo
    ''' <summary>
    ''' Every field below also starts as an empty string, so reads on a new instance give "" rather
    ''' than Nothing; a setter can still store Nothing if a caller passes it.
    ''' </summary>
    Private m_sAddress1 As String = ""
    Private m_sAddress2 As String = ""
    Private m_sCity As String = ""
    Private m_sCompany As String = ""
    Private m_sCountry As String = ""
    Private m_sEmail As String = ""
    Private m_sFax As String = ""
    Private m_sFieldTitle As String = ""
    Private m_sName As String = ""
    Private m_sNotes As String = ""
    Private m_sPhone As String = ""
    Private m_sState As String = ""
    Private m_sZip As String = ""

    ''' <summary>
    ''' Address1 and Address2 are independent, so a caller that clears one must clear the other
    ''' itself.
    ''' </summary>
    Public Property Address1() As String
        Get
            Return m_sAddress1
        End Get
        Set(ByVal value As String)
            m_sAddress1 = value
        End Set
    End Property
    Public Property Address2() As String
        Get
            Return m_sAddress2
        End Get
        Set(ByVal value As String)
            m_sAddress2 = value
        End Set
    End Property
    Public Property City() As String
        Get
            Return m_sCity
        End Get
        Set(ByVal value As String)
            m_sCity = value
        End Set
    End Property
    Public Property Country() As String
        Get
            Return m_sCountry
        End Get
        Set(ByVal value As String)
            m_sCountry = value
        End Set
    End Property
    Public Property Company() As String
        Get
            Return m_sCompany
        End Get
        Set(ByVal value As String)
            m_sCompany = value
        End Set
    End Property
    ''' <summary>
    ''' No format check is done here, so any text a caller passes is accepted and returned
    ''' unchanged.
    ''' </summary>
    Public Property Email() As String
        Get
            Return m_sEmail
        End Get
        Set(ByVal value As String)
            m_sEmail = value
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return m_sFax
        End Get
        Set(ByVal value As String)
            m_sFax = value
        End Set
    End Property
    Public Property FieldTitle() As String
        Get
            Return m_sFieldTitle
        End Get
        Set(ByVal value As String)
            m_sFieldTitle = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_sName
        End Get
        Set(ByVal value As String)
            m_sName = value
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return m_sNotes
        End Get
        Set(ByVal value As String)
            m_sNotes = value
        End Set
    End Property
    ''' <summary>
    ''' Phone is kept as text, so separators, spaces and a leading plus or zero survive unchanged.
    ''' </summary>
    Public Property Phone() As String
        Get
            Return m_sPhone
        End Get
        Set(ByVal value As String)
            m_sPhone = value
        End Set
    End Property
    Public Property State() As String
        Get
            Return m_sState
        End Get
        Set(ByVal value As String)
            m_sState = value
        End Set
    End Property
    ''' <summary>
    ''' Zip is a string rather than a number, so postal codes with leading zeros or letters keep
    ''' their exact form.
    ''' </summary>
    Public Property Zip() As String
        Get
            Return m_sZip
        End Get
        Set(ByVal value As String)
            m_sZip = value
        End Set
    End Property

End Class
