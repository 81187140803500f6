/*
 * Has the same file reference shape, with Invoice_TypeV4 keys that also carry a Remove flag.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    public class MarkFileIdentifier_TypeV4
    {
        #region Public Properties
        public Guid ArchiveId { get; set; }

        public string FileName { get; set; }

        public Invoice_TypeV4[] Invoices { get; set; }
        #endregion
    }
    
}
