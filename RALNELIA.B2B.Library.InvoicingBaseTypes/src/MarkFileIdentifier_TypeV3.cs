/*
 * Has the same file reference shape, with Invoice_TypeV3 keys that also carry a registered type.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    public class MarkFileIdentifier_TypeV3
    {
        #region Public Properties
        public Guid ArchiveId { get; set; }

        public string FileName { get; set; }

        public Invoice_TypeV3[] Invoices { get; set; }
        #endregion
    }
}
