// Stand-in for the licence server behind RegistrationMgr.ServiceReference1.IService1 (not part of
// this product). It always refuses: it holds no licence, registers no machine and gives no
// activation code. Only the server's clock is real.
using System;
using RegistrationMgr.ServiceReference1;

namespace Stubs
{
    /// <summary>
    /// Gives fixed answers to IService1 calls: lookups give empty arrays or empty strings, writes
    /// and the existence check give false, and counts give 0. GetActivationCode2 ignores
    /// AssignedLicenseID and passes through GetActivationCode's empty code with a DateTime.MinValue
    /// expiry.
    /// </summary>
    public class LicenseServer : IService1
    {
        /// <summary>ErrorCode of a refused re-registration (0 would mean success).</summary>
        public const int Refused = 1;

        public void Init(int ConfigID) { }
        public string[] GetProducts() => new string[0];
        public bool AddLicense(string CustomerNum, string Product, string Version, DateTime ExpirationDate, int LicenseCount) => false;
        public bool UpdateLicense(long LicenseID, string Product, string Version, DateTime ExpirationDate, int LicenseCount, int Status) => false;
        public string FindLicense(long LicenseID) => "";
        public bool DeleteLicense(long LicenseID) => false;
        public string[] FindLicensesForCustomer(string CustomerNum) => new string[0];
        public string[] FindRegistrationsForLicense(long LicenseID) => new string[0];
        public int RemainingRegistrations(string CustomerNum, string Product, string Version) => 0;
        public ReRegisterResult ReregisterSameMachine(string CustomerNum, string MachineID, string IPAddr, string Product, string Version)
            => new ReRegisterResult { AssignedLicenseID = 0, ErrorCode = Refused };
        public string GetNotes(long LicenseID) => "";
        public bool SaveNotes(long LicenseID, string Notes) => false;
        public bool DoesLicenseAlreadyExist(string CustomerNum, string Product, string Version) => false;
        public string[] FindLicenses(string CustomerNum, string Product, string Version) => new string[0];
        public string[] GetLicenses() => new string[0];
        public int GetAssignedLicenseCount(long LicenseID) => 0;

        public string GetActivationCode2(out DateTime ExpirationDate, string CustomerNum, string MachineID, string IPAddr, string Product, string Version, DateTime SystemDate, long AssignedLicenseID)
            => GetActivationCode(out ExpirationDate, CustomerNum, MachineID, IPAddr, Product, Version, SystemDate);

        public string GetActivationCode(out DateTime ExpirationDate, string CustomerNum, string MachineID, string IPAddr, string Product, string Version, DateTime SystemDate)
        {
            ExpirationDate = DateTime.MinValue;
            return "";
        }

        public DateTime GetServerDate() => DateTime.Now;
    }
}
