' Defines a WCF client for a remote license service. Service1Client inherits ClientBase over the
' IService1 contract, and each of its members hands its arguments unchanged to the channel proxy.
' The proxy serializes the call, blocks for the reply, and returns it or throws on a fault or
' communication error. IService1Channel joins the contract with IClientChannel. ReRegisterResult
' is the data contract returned by ReregisterSameMachine. It raises PropertyChanged only when a
' value really changes, and it keeps reply elements it does not recognise in ExtensionData so they
' are not lost.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' Joining the contract with IClientChannel lets a ChannelFactory hand out one proxy object
    ''' that can both make service calls and be opened, closed, aborted and checked for its
    ''' communication state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface IService1Channel
        Inherits IService1, System.ServiceModel.IClientChannel
    End Interface
    
    ''' <summary>
    ''' ClientBase creates and opens the channel on first use of Channel. After a fault the channel
    ''' cannot be used again, so a faulted client has to be aborted and replaced by a new instance.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of Global.ZalvoNia.ServiceReference1.IService1)
        Implements Global.ZalvoNia.ServiceReference1.IService1
        
        ''' <summary>
        ''' Reads the one endpoint in the application configuration that names this contract, and
        ''' throws if there is no such endpoint or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configuration endpoint element by its name, for use when several endpoints
        ''' name the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The given address replaces the configured one, and the configured binding and behaviours
        ''' still apply.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from a binding and an address, so no configuration
        ''' section is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Sends only the configuration number and returns nothing, so the caller learns of a
        ''' failure only through an exception.
        ''' </summary>
        Public Sub Init(ByVal ConfigID As Integer) Implements Global.ZalvoNia.ServiceReference1.IService1.Init
            MyBase.Channel.Init(ConfigID)
        End Sub
        
        Public Function GetProducts() As String() Implements Global.ZalvoNia.ServiceReference1.IService1.GetProducts
            Return MyBase.Channel.GetProducts
        End Function
        
        ''' <summary>
        ''' The Boolean comes back from the service as it is; this method does not check the
        ''' arguments or the date.
        ''' </summary>
        Public Function AddLicense(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String, ByVal ExpirationDate As Date, ByVal LicenseCount As Integer) As Boolean Implements Global.ZalvoNia.ServiceReference1.IService1.AddLicense
            Return MyBase.Channel.AddLicense(CustomerNum, Product, Version, ExpirationDate, LicenseCount)
        End Function
        
        ''' <summary>
        ''' Takes the license by its Long identifier; the Status integer is passed through without
        ''' any check here.
        ''' </summary>
        Public Function UpdateLicense(ByVal LicenseID As Long, ByVal Product As String, ByVal Version As String, ByVal ExpirationDate As Date, ByVal LicenseCount As Integer, ByVal Status As Integer) As Boolean Implements Global.ZalvoNia.ServiceReference1.IService1.UpdateLicense
            Return MyBase.Channel.UpdateLicense(LicenseID, Product, Version, ExpirationDate, LicenseCount, Status)
        End Function
        
        Public Function FindLicense(ByVal LicenseID As Long) As String Implements Global.ZalvoNia.ServiceReference1.IService1.FindLicense
            Return MyBase.Channel.FindLicense(LicenseID)
        End Function
        
        Public Function DeleteLicense(ByVal LicenseID As Long) As Boolean Implements Global.ZalvoNia.ServiceReference1.IService1.DeleteLicense
            Return MyBase.Channel.DeleteLicense(LicenseID)
        End Function
        
        Public Function FindLicensesForCustomer(ByVal CustomerNum As String) As String() Implements Global.ZalvoNia.ServiceReference1.IService1.FindLicensesForCustomer
            Return MyBase.Channel.FindLicensesForCustomer(CustomerNum)
        End Function
        
        Public Function FindRegistrationsForLicense(ByVal LicenseID As Long) As String() Implements Global.ZalvoNia.ServiceReference1.IService1.FindRegistrationsForLicense
            Return MyBase.Channel.FindRegistrationsForLicense(LicenseID)
        End Function
        
        Public Function RemainingRegistrations(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String) As Integer Implements Global.ZalvoNia.ServiceReference1.IService1.RemainingRegistrations
            Return MyBase.Channel.RemainingRegistrations(CustomerNum, Product, Version)
        End Function
        
        ''' <summary>
        ''' The returned object's ErrorCode and AssignedLicenseID are both filled in by the service.
        ''' Either one is left at 0 if the reply leaves it out.
        ''' </summary>
        Public Function ReregisterSameMachine(ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal Product As String, ByVal Version As String) As Global.ZalvoNia.ServiceReference1.ReRegisterResult Implements Global.ZalvoNia.ServiceReference1.IService1.ReregisterSameMachine
            Return MyBase.Channel.ReregisterSameMachine(CustomerNum, MachineID, IPAddr, Product, Version)
        End Function
        
        Public Function GetNotes(ByVal LicenseID As Long) As String Implements Global.ZalvoNia.ServiceReference1.IService1.GetNotes
            Return MyBase.Channel.GetNotes(LicenseID)
        End Function
        
        Public Function SaveNotes(ByVal LicenseID As Long, ByVal Notes As String) As Boolean Implements Global.ZalvoNia.ServiceReference1.IService1.SaveNotes
            Return MyBase.Channel.SaveNotes(LicenseID, Notes)
        End Function
        
        Public Function DoesLicenseAlreadyExist(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String) As Boolean Implements Global.ZalvoNia.ServiceReference1.IService1.DoesLicenseAlreadyExist
            Return MyBase.Channel.DoesLicenseAlreadyExist(CustomerNum, Product, Version)
        End Function
        
        Public Function FindLicenses(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String) As String() Implements Global.ZalvoNia.ServiceReference1.IService1.FindLicenses
            Return MyBase.Channel.FindLicenses(CustomerNum, Product, Version)
        End Function
        
        Public Function GetLicenses() As String() Implements Global.ZalvoNia.ServiceReference1.IService1.GetLicenses
            Return MyBase.Channel.GetLicenses
        End Function
        
        Public Function GetAssignedLicenseCount(ByVal LicenseID As Long) As Integer Implements Global.ZalvoNia.ServiceReference1.IService1.GetAssignedLicenseCount
            Return MyBase.Channel.GetAssignedLicenseCount(LicenseID)
        End Function
        
        ''' <summary>
        ''' ExpirationDate is an output only: whatever the caller passes in is not sent, and it is
        ''' overwritten with the value from the reply. Apart from that, the call is
        ''' GetActivationCode with the extra AssignedLicenseID argument.
        ''' </summary>
        Public Function GetActivationCode2(<System.Runtime.InteropServices.OutAttribute()> ByRef ExpirationDate As Date, ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal Product As String, ByVal Version As String, ByVal SystemDate As Date, ByVal AssignedLicenseID As Long) As String Implements Global.ZalvoNia.ServiceReference1.IService1.GetActivationCode2
            Return MyBase.Channel.GetActivationCode2(ExpirationDate, CustomerNum, MachineID, IPAddr, Product, Version, SystemDate, AssignedLicenseID)
        End Function
        
        ''' <summary>
        ''' The caller's own SystemDate is sent together with the request, and ExpirationDate is
        ''' filled from the reply in the same way as in GetActivationCode2.
        ''' </summary>
        Public Function GetActivationCode(<System.Runtime.InteropServices.OutAttribute()> ByRef ExpirationDate As Date, ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal Product As String, ByVal Version As String, ByVal SystemDate As Date) As String Implements Global.ZalvoNia.ServiceReference1.IService1.GetActivationCode
            Return MyBase.Channel.GetActivationCode(ExpirationDate, CustomerNum, MachineID, IPAddr, Product, Version, SystemDate)
        End Function
        
        ''' <summary>
        ''' Sends two addresses, the local IPAddr and a separate PublicIPAddr, and waits for the
        ''' service even though nothing is returned.
        ''' </summary>
        Public Sub WriteAccessLog(ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal PublicIPAddr As String) Implements Global.ZalvoNia.ServiceReference1.IService1.WriteAccessLog
            MyBase.Channel.WriteAccessLog(CustomerNum, MachineID, IPAddr, PublicIPAddr)
        End Sub
        
        ''' <summary>
        ''' Returns the service's date, which can be compared with the local clock instead of
        ''' relying on it.
        ''' </summary>
        Public Function GetServerDate() As Date Implements Global.ZalvoNia.ServiceReference1.IService1.GetServerDate
            Return MyBase.Channel.GetServerDate
        End Function
    End Class
    
    ''' <summary>
    ''' The contract Name and Namespace must match the service's data contract exactly, or the reply
    ''' will not map onto this class.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="ReRegisterResult", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfDalvotraLicenseManager"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute()>  _
    Public Class ReRegisterResult
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Left out of Serializable-based serialization. The data contract serializer reaches this
        ''' value through IExtensibleDataObject instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a stream that lacks this member still deserialize, leaving the value
        ''' at 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AssignedLicenseIDField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorCodeField As Integer
        
        ''' <summary>
        ''' Holds reply elements this class has no member for, so they are written back out if the
        ''' object is sent to the service again. Browsable(false) keeps it out of property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sits on the property, so deserialization goes through the setter. A received
        ''' value of 0 matches the default, so it changes nothing and raises no event.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AssignedLicenseID() As Long
            Get
                Return Me.AssignedLicenseIDField
            End Get
            Set
                ' Comparing before assigning means that setting 5 twice raises PropertyChanged
                ' only the first time.
                If (Me.AssignedLicenseIDField.Equals(value) = false) Then
                    Me.AssignedLicenseIDField = value
                    Me.RaisePropertyChanged("AssignedLicenseID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ErrorCode() As Integer
            Get
                Return Me.ErrorCodeField
            End Get
            Set
                If (Me.ErrorCodeField.Equals(value) = false) Then
                    Me.ErrorCodeField = value
                    Me.RaisePropertyChanged("ErrorCode")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached. Being Protected, it lets derived
        ''' classes raise the event for their own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
