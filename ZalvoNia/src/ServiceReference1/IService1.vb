Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' The licence service's contract, which Service1Client in Reference.vb implements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReference1.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' Init returns nothing but is still request-reply, since the attribute does not set
        ''' IsOneWay, so the call waits for the service's reply before going on.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Init", ReplyAction:="http://tempuri.org/IService1/InitResponse")>  _
        Sub Init(ByVal ConfigID As Integer)
        
        ''' <summary>
        ''' The service matches each call on its Action and ReplyAction texts, so these must stay
        ''' exactly as the service publishes them; the method name also sets the names of the
        ''' message elements.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetProducts", ReplyAction:="http://tempuri.org/IService1/GetProductsResponse")>  _
        Function GetProducts() As String()
        
        ''' <summary>
        ''' Parameter names such as CustomerNum become element names in the request message, so
        ''' renaming one changes what is sent even though positional callers still compile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AddLicense", ReplyAction:="http://tempuri.org/IService1/AddLicenseResponse")>  _
        Function AddLicense(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String, ByVal ExpirationDate As Date, ByVal LicenseCount As Integer) As Boolean
        
        ''' <summary>
        ''' UpdateLicense picks the licence by its Long ID, where AddLicense takes customer number,
        ''' product and version; Status is a plain Integer with no enum in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UpdateLicense", ReplyAction:="http://tempuri.org/IService1/UpdateLicenseResponse")>  _
        Function UpdateLicense(ByVal LicenseID As Long, ByVal Product As String, ByVal Version As String, ByVal ExpirationDate As Date, ByVal LicenseCount As Integer, ByVal Status As Integer) As Boolean
        
        ''' <summary>
        ''' FindLicense returns a single String for an ID, where the other Find calls return String
        ''' arrays; this contract does not describe any structure inside the strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/FindLicense", ReplyAction:="http://tempuri.org/IService1/FindLicenseResponse")>  _
        Function FindLicense(ByVal LicenseID As Long) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/DeleteLicense", ReplyAction:="http://tempuri.org/IService1/DeleteLicenseResponse")>  _
        Function DeleteLicense(ByVal LicenseID As Long) As Boolean
        
        ''' <summary>
        ''' Both list lookups return String arrays, one keyed by customer number and the other by
        ''' licence ID.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/FindLicensesForCustomer", ReplyAction:="http://tempuri.org/IService1/FindLicensesForCustomerResponse")>  _
        Function FindLicensesForCustomer(ByVal CustomerNum As String) As String()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/FindRegistrationsForLicense", ReplyAction:="http://tempuri.org/IService1/FindRegistrationsForLicenseResponse")>  _
        Function FindRegistrationsForLicense(ByVal LicenseID As Long) As String()
        
        ''' <summary>
        ''' RemainingRegistrations returns an Integer keyed by the same customer, product and
        ''' version triple that DoesLicenseAlreadyExist and FindLicenses take.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/RemainingRegistrations", ReplyAction:="http://tempuri.org/IService1/RemainingRegistrationsResponse")>  _
        Function RemainingRegistrations(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String) As Integer
        
        ''' <summary>
        ''' ReRegisterResult is declared in this ServiceReference1 namespace, so it has to stay in
        ''' step with the service's data contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ReregisterSameMachine", ReplyAction:="http://tempuri.org/IService1/ReregisterSameMachineResponse")>  _
        Function ReregisterSameMachine(ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal Product As String, ByVal Version As String) As Global.ZalvoNia.ServiceReference1.ReRegisterResult
        
        ''' <summary>
        ''' Notes are kept by licence ID: GetNotes reads the text, and SaveNotes sends it and gets a
        ''' Boolean back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetNotes", ReplyAction:="http://tempuri.org/IService1/GetNotesResponse")>  _
        Function GetNotes(ByVal LicenseID As Long) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SaveNotes", ReplyAction:="http://tempuri.org/IService1/SaveNotesResponse")>  _
        Function SaveNotes(ByVal LicenseID As Long, ByVal Notes As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/DoesLicenseAlreadyExist", ReplyAction:="http://tempuri.org/IService1/DoesLicenseAlreadyExistResponse")>  _
        Function DoesLicenseAlreadyExist(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/FindLicenses", ReplyAction:="http://tempuri.org/IService1/FindLicensesResponse")>  _
        Function FindLicenses(ByVal CustomerNum As String, ByVal Product As String, ByVal Version As String) As String()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetLicenses", ReplyAction:="http://tempuri.org/IService1/GetLicensesResponse")>  _
        Function GetLicenses() As String()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetAssignedLicenseCount", ReplyAction:="http://tempuri.org/IService1/GetAssignedLicenseCountResponse")>  _
        Function GetAssignedLicenseCount(ByVal LicenseID As Long) As Integer
        
        ''' <summary>
        ''' The ByRef parameter marked Out is not sent; after the call ExpirationDate holds the date
        ''' from the reply, next to the String result. This variant adds AssignedLicenseID to
        ''' GetActivationCode's parameters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetActivationCode2", ReplyAction:="http://tempuri.org/IService1/GetActivationCode2Response")>  _
        Function GetActivationCode2(<System.Runtime.InteropServices.OutAttribute()> ByRef ExpirationDate As Date, ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal Product As String, ByVal Version As String, ByVal SystemDate As Date, ByVal AssignedLicenseID As Long) As String
        
        ''' <summary>
        ''' Same reply shape as GetActivationCode2, without AssignedLicenseID; both send a
        ''' SystemDate value of their own, apart from what GetServerDate returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetActivationCode", ReplyAction:="http://tempuri.org/IService1/GetActivationCodeResponse")>  _
        Function GetActivationCode(<System.Runtime.InteropServices.OutAttribute()> ByRef ExpirationDate As Date, ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal Product As String, ByVal Version As String, ByVal SystemDate As Date) As String
        
        ''' <summary>
        ''' WriteAccessLog sends two address strings, IPAddr and PublicIPAddr, and like Init returns
        ''' nothing yet still waits for the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/WriteAccessLog", ReplyAction:="http://tempuri.org/IService1/WriteAccessLogResponse")>  _
        Sub WriteAccessLog(ByVal CustomerNum As String, ByVal MachineID As String, ByVal IPAddr As String, ByVal PublicIPAddr As String)
        
        ''' <summary>
        ''' GetServerDate takes no arguments, like GetProducts and GetLicenses, and is the only
        ''' operation here whose return is a Date.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetServerDate", ReplyAction:="http://tempuri.org/IService1/GetServerDateResponse")>  _
        Function GetServerDate() As Date
    End Interface
End Namespace
