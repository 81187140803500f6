/*
 * Has the same file reference as MarkFileIdentifier_Type, but uses Invoice_TypeV2 keys and has no
 * Serializable attribute.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    public class MarkFileIdentifier_TypeV2
    {
        #region Public Properties
        public Guid ArchiveId { get; set; }

        public string FileName { get; set; }

        public Invoice_TypeV2[] Invoices { get; set; }
        #endregion
    }
}
