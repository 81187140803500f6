/*
 * Returns a send outcome and an archive Guid. With no constructor, Result holds the enum's zero
 * value unless set.
 */
#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class SendInvoiceFileResponse_Type
    {
        #region Public Properties

        public SendInvoiceFileResult_Type Result { get; set; }

        public Guid ArchiveId { get; set; }
        #endregion
    }
 
}
