// Example of a caller of the library in Microsoft/src: it asks the licence server (here the
// stand-in, hosted on this machine) through IService1, and adds and resolves Outlook recipients
// through Recipients/Recipient (here the Outlook stand-in).
using System;
using System.Net;
using System.Net.Sockets;
using System.ServiceModel;
using Microsoft.Office.Interop.Outlook;
using RegistrationMgr.ServiceReference1;

namespace MicrosoftExample
{
    static class Program
    {
        static void Main()
        {
            // A free port on this machine.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            // Binding to port 0 lets the operating system pick an unused port. After Start,
            // LocalEndpoint holds the chosen number, and Stop frees the port so the ServiceHost
            // below can listen on it.
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            var address = new Uri("http://localhost:" + port + "/LicenseServer");

            var host = new ServiceHost(typeof(Stubs.LicenseServer), address);
            // The empty relative address puts the endpoint at the base address itself, which is
            // where the ChannelFactory connects. Both sides use BasicHttpBinding, so their message
            // formats match.
            host.AddServiceEndpoint(typeof(IService1), new BasicHttpBinding(), "");
            host.Open();
            var factory = new ChannelFactory<IService1>(new BasicHttpBinding(), new EndpointAddress(address));
            IService1 server = factory.CreateChannel();

            // Every answer comes from Stubs.LicenseServer in this process, so the run prints 0
            // licences, 0 remaining, licence 0 with error 1, and an empty code expiring 0001-01-01
            // (DateTime.MinValue).
            Console.WriteLine("Licenses for customer 1001: " + server.FindLicensesForCustomer("1001").Length);
            Console.WriteLine("Remaining registrations: " + server.RemainingRegistrations("1001", "ZalvoNia", "2.0"));
            ReRegisterResult r = server.ReregisterSameMachine("1001", "MACHINE-1", "127.0.0.1", "ZalvoNia", "2.0");
            Console.WriteLine("Re-register: license " + r.AssignedLicenseID + ", error " + r.ErrorCode);
            string code = server.GetActivationCode(out DateTime expires, "1001", "MACHINE-1", "127.0.0.1", "ZalvoNia", "2.0", DateTime.Now);
            Console.WriteLine("Activation code: \"" + code + "\", expires " + expires.ToString("yyyy-MM-dd"));

            ((IClientChannel)server).Close();
            factory.Close();
            host.Close();

            Recipients recipients = new Stubs.OutlookRecipients();
            // With the stub, a name resolves only when it parses as an e-mail address equal to
            // itself. So the first name resolves, "Hangar Crew" fails to parse, and "" is rejected
            // before parsing.
            foreach (string name in new[] { "maintenance@example.com", "Hangar Crew", "" })
            {
                Recipient recipient = recipients.Add(name);
                Console.WriteLine("Recipient " + name + ": " + (recipient.Resolve() ? "resolved" : "not resolved"));
            }
        }
    }
}
