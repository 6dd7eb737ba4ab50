using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;


namespace Microsoft.Office.Interop.Outlook
{
    #region Constants from outlook.h
    /// <summary>
    /// Values must match Outlook's own item type numbering, since they are passed across COM;
    /// renumbering or reordering breaks item creation.
    /// </summary>
    public enum OlItemType {
        olMailItem = 0,
        olAppointmentItem = 1,
        olContactItem = 2,
        olTaskItem = 3,
        olJournalItem = 4,
        olNoteItem = 5,
        olPostItem = 6,
        olDistributionListItem = 7
    }
    #endregion

    #region interfaces from outlook.h
    /// <summary>
    /// The GUID must match Outlook's registered interface, or the cast from the COM object fails.
    /// </summary>
    [ComImport(), Guid("00063045-0000-0000-C000-000000000046")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Recipient
    {
        /// <summary>
        /// The DispId, not the method name, selects the call on Outlook's side.
        /// </summary>
        [DispId(113)]
        bool Resolve();
    } ;

    /// <summary>
    /// Members are bound by DispId, so only the declared members can be called.
    /// </summary>
    [ComImport, Guid("0006303B-0000-0000-C000-000000000046")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [System.Reflection.DefaultMember("Item")]
    public interface Recipients : System.Collections.IEnumerable
    {
        /*!
         * Creates a new Recipient object and sets its Name property.
         * @param Name Required.  Must contain a string that is an e-mail alias or 'display name' specific to your Exchange Server
         * @return Returns the newly created recipient.
         */
        [DispId((int)111)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recipient Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
    }

    #endregion
}
