namespace RegistrationMgr.ServiceReference1 {
    
    /// <summary>
    /// The answer of IService1.ReregisterSameMachine. Name and Namespace must match the service's
    /// data contract, or AssignedLicenseID and ErrorCode keep their zero defaults.
    /// </summary>
    [System.Runtime.Serialization.DataContractAttribute(Name="ReRegisterResult", Namespace="http://schemas.datacontract.org/2004/07/WcfDalvotraLicenseManager")]
    public class ReRegisterResult {
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public long AssignedLicenseID { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int ErrorCode { get; set; }
    }
}
