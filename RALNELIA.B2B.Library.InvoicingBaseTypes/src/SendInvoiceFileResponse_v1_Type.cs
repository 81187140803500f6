/*
 * Minimal send result holding only the archive Guid.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class SendInvoiceFileResponse_v1_Type
    {
        public Guid ArchiveId { get; set; }
    }
}
