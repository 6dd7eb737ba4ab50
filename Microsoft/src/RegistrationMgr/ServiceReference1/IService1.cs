#pragma warning disable 1591

namespace RegistrationMgr.ServiceReference1 {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="ServiceReference1.IService1")]
    public interface IService1 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/Init", ReplyAction="http://tempuri.org/IService1/InitResponse")]
        void Init(int ConfigID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetProducts", ReplyAction="http://tempuri.org/IService1/GetProductsResponse")]
        string[] GetProducts();
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/AddLicense", ReplyAction="http://tempuri.org/IService1/AddLicenseResponse")]
        bool AddLicense(string CustomerNum, string Product, string Version, System.DateTime ExpirationDate, int LicenseCount);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/UpdateLicense", ReplyAction="http://tempuri.org/IService1/UpdateLicenseResponse")]
        bool UpdateLicense(long LicenseID, string Product, string Version, System.DateTime ExpirationDate, int LicenseCount, int Status);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/FindLicense", ReplyAction="http://tempuri.org/IService1/FindLicenseResponse")]
        string FindLicense(long LicenseID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/DeleteLicense", ReplyAction="http://tempuri.org/IService1/DeleteLicenseResponse")]
        bool DeleteLicense(long LicenseID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/FindLicensesForCustomer", ReplyAction="http://tempuri.org/IService1/FindLicensesForCustomerResponse")]
        string[] FindLicensesForCustomer(string CustomerNum);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/FindRegistrationsForLicense", ReplyAction="http://tempuri.org/IService1/FindRegistrationsForLicenseResponse")]
        string[] FindRegistrationsForLicense(long LicenseID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/RemainingRegistrations", ReplyAction="http://tempuri.org/IService1/RemainingRegistrationsResponse")]
        int RemainingRegistrations(string CustomerNum, string Product, string Version);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/ReregisterSameMachine", ReplyAction="http://tempuri.org/IService1/ReregisterSameMachineResponse")]
        RegistrationMgr.ServiceReference1.ReRegisterResult ReregisterSameMachine(string CustomerNum, string MachineID, string IPAddr, string Product, string Version);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetNotes", ReplyAction="http://tempuri.org/IService1/GetNotesResponse")]
        string GetNotes(long LicenseID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/SaveNotes", ReplyAction="http://tempuri.org/IService1/SaveNotesResponse")]
        bool SaveNotes(long LicenseID, string Notes);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/DoesLicenseAlreadyExist", ReplyAction="http://tempuri.org/IService1/DoesLicenseAlreadyExistResponse")]
        bool DoesLicenseAlreadyExist(string CustomerNum, string Product, string Version);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/FindLicenses", ReplyAction="http://tempuri.org/IService1/FindLicensesResponse")]
        string[] FindLicenses(string CustomerNum, string Product, string Version);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetLicenses", ReplyAction="http://tempuri.org/IService1/GetLicensesResponse")]
        string[] GetLicenses();
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetAssignedLicenseCount", ReplyAction="http://tempuri.org/IService1/GetAssignedLicenseCountResponse")]
        int GetAssignedLicenseCount(long LicenseID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetActivationCode2", ReplyAction="http://tempuri.org/IService1/GetActivationCode2Response")]
        string GetActivationCode2(out System.DateTime ExpirationDate, string CustomerNum, string MachineID, string IPAddr, string Product, string Version, System.DateTime SystemDate, long AssignedLicenseID);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetActivationCode", ReplyAction="http://tempuri.org/IService1/GetActivationCodeResponse")]
        string GetActivationCode(out System.DateTime ExpirationDate, string CustomerNum, string MachineID, string IPAddr, string Product, string Version, System.DateTime SystemDate);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService1/GetServerDate", ReplyAction="http://tempuri.org/IService1/GetServerDateResponse")]
        System.DateTime GetServerDate();
    }
}

#pragma warning restore 1591
