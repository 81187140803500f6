/*
 * Points at an archived file by Guid and name and lists the invoices inside it as Invoice_Type
 * keys.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class MarkFileIdentifier_Type
    {
        #region Public Properties
        public Guid ArchiveId { get; set; }

        public string FileName { get; set; }

        public Invoice_Type[] Invoices { get; set; }
        #endregion
    }
 
}
