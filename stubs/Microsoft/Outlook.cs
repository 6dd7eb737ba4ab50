// Stand-in for Outlook's Recipients and Recipient (Outlook itself is not part of this product and
// is not rebuilt). Recipients keeps the names added to it; a Recipient resolves when its name is a
// well-formed e-mail address, as there is no address book to look it up in.
using System.Collections;
using System.Collections.Generic;
using Microsoft.Office.Interop.Outlook;

namespace Stubs
{
    public class OutlookRecipients : Recipients
    {
        private readonly List<OutlookRecipient> items = new List<OutlookRecipient>();

        public Recipient Add(string Name)
        {
            var r = new OutlookRecipient(Name);
            items.Add(r);
            return r;
        }

        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class OutlookRecipient : Recipient
    {
        public OutlookRecipient(string name) { Name = name; }

        public string Name { get; }

        public bool Resolve()
        {
            if (string.IsNullOrEmpty(Name)) return false;
            try { return new System.Net.Mail.MailAddress(Name).Address == Name; }
            catch (System.FormatException) { return false; }
        }
    }
}
