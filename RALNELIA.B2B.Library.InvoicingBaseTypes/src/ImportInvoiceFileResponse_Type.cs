/*
 * Returns the archive Guid given to an imported invoice file. It is Guid.Empty if never set.
 */
#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ImportInvoiceFileResponse_Type
    {
        #region Public Properties

        public Guid ArchiveId { get; set;}
 
        #endregion
    }
 
}
