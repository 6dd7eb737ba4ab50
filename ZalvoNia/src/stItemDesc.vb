''' <summary>
''' Holds one item's description and service figures as 21 string properties, each a plain get/set
''' over its own private field that starts as an empty string. Nothing is parsed or converted:
''' values such as Installed, NextDue, DueDate, SinceNew and HourMeter are stored as the text given,
''' so callers must convert them before comparing or computing with them. Ordering them as strings
''' compares text, so "9" comes after "10". No property reads another, so instances carry no derived
''' state and can be filled in any order.
''' </summary>
Public Class stItemDesc
    Private m_sItem As String = ""
    Private m_sType As String = ""
    Private m_sATA As String = ""
    Private m_sLocation As String = ""
    Private m_sAssemblyName As String = ""
    Private m_sSerialNumber As String = ""
    Private m_sComments As String = ""
    Private m_sInstalled As String = ""
    Private m_sNextDue As String = ""
    Private m_sLife As String = ""
    Private m_sProjectedDate As String = ""
    Private m_sSinceNew As String = ""
    Private m_sSinceOverhaul As String = ""
    Private m_sDueDate As String = ""
    Private m_sInputUnits As String = ""
    Private m_sHourMeter As String = ""
    Private m_sAccum As String = ""
    Private m_sPos As String = ""
    Private m_sOverhauled As String = ""
    Private m_sMfg As String = ""
    Private m_sModel As String = ""

    Public Property Item() As String
        Get
            Return m_sItem
        End Get
        Set(ByVal value As String)
            m_sItem = value
        End Set
    End Property
    Public Property Type() As String
        Get
            Return m_sType
        End Get
        Set(ByVal value As String)
            m_sType = value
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
    Public Property Location() As String
        Get
            Return m_sLocation
        End Get
        Set(ByVal value As String)
            m_sLocation = value
        End Set
    End Property
    Public Property AssemblyName() As String
        Get
            Return m_sAssemblyName
        End Get
        Set(ByVal value As String)
            m_sAssemblyName = value
        End Set
    End Property
    Public Property SerialNumber() As String
        Get
            Return m_sSerialNumber
        End Get
        Set(ByVal value As String)
            m_sSerialNumber = value
        End Set
    End Property
    Public Property Comments() As String
        Get
            Return m_sComments
        End Get
        Set(ByVal value As String)
            m_sComments = value
        End Set
    End Property
    Public Property Installed() As String
        Get
            Return m_sInstalled
        End Get
        Set(ByVal value As String)
            m_sInstalled = value
        End Set
    End Property
    Public Property NextDue() As String
        Get
            Return m_sNextDue
        End Get
        Set(ByVal value As String)
            m_sNextDue = value
        End Set
    End Property
    Public Property Life() As String
        Get
            Return m_sLife
        End Get
        Set(ByVal value As String)
            m_sLife = value
        End Set
    End Property
    Public Property ProjectedDate() As String
        Get
            Return m_sProjectedDate
        End Get
        Set(ByVal value As String)
            m_sProjectedDate = value
        End Set
    End Property
    Public Property SinceNew() As String
        Get
            Return m_sSinceNew
        End Get
        Set(ByVal value As String)
            m_sSinceNew = value
        End Set
    End Property
    Public Property SinceOverhaul() As String
        Get
            Return m_sSinceOverhaul
        End Get
        Set(ByVal value As String)
            m_sSinceOverhaul = value
        End Set
    End Property
    Public Property DueDate() As String
        Get
            Return m_sDueDate
        End Get
        Set(ByVal value As String)
            m_sDueDate = value
        End Set
    End Property
    Public Property InputUnits() As String
        Get
            Return m_sInputUnits
        End Get
        Set(ByVal value As String)
            m_sInputUnits = value
        End Set
    End Property
    Public Property HourMeter() As String
        Get
            Return m_sHourMeter
        End Get
        Set(ByVal value As String)
            m_sHourMeter = value
        End Set
    End Property
    Public Property Accum() As String
        Get
            Return m_sAccum
        End Get
        Set(ByVal value As String)
            m_sAccum = value
        End Set
    End Property
    Public Property Pos() As String
        Get
            Return m_sPos
        End Get
        Set(ByVal value As String)
            m_sPos = value
        End Set
    End Property
    Public Property Overhauled() As String
        Get
            Return m_sOverhauled
        End Get
        Set(ByVal value As String)
            m_sOverhauled = value
        End Set
    End Property
    Public Property Mfg() As String
        Get
            Return m_sMfg
        End Get
        Set(ByVal value As String)
            m_sMfg = value
        End Set
    End Property
    Public Property Model() As String
        Get
            Return m_sModel
        End Get
        Set(ByVal value As String)
            m_sModel = value
        End Set
    End Property

End Class
